' Holds one OpenspaceLog entry, joined with the client name and client id from
' OpenspaceClientDetail, and reads and writes it through the Dac data layer. Every constructor
' that takes an argument ends in RowToClass: directly for a DataRow, or through Load and GetData
' for a RefNo or file GUID. Load runs a parameterised SELECT, and GetData maps only the first row
' returned. Save uses RefNo to choose between insert and update; zero means the entry has not been
' stored. After an insert, the returned value becomes RefNo, so later Save calls update that same
' row. ClientName and ClientID come only from the join and are never written back.
Imports DAC_DAL.Dac
Imports System.Text
Imports ClientManager_BLL.GlobalFunctions
Imports System.Data.Common
Imports System.Data.SqlClient
Imports DAC_DAL
Public Class clsLogEntry

#Region " Class Properties "

	''' <summary>
	''' Stays zero until a row is loaded or an insert returns a non-zero value. It is exposed
	''' read-only, so only RowToClass and InsertData change it, and Save relies on zero to mean "not
	''' yet stored".
	''' </summary>
	Private _RefNo As Long = 0
	Public ReadOnly Property Refno() As Long
		Get
			Return _RefNo
		End Get
	End Property

	''' <summary>
	''' Filled from CS.ClientID in the join. It appears in neither the INSERT nor the UPDATE column
	''' list, so setting it does not change the database.
	''' </summary>
	Private _ClientID As String = String.Empty
	Public Property ClientID() As String
		Get
			Return _ClientID
		End Get
		Set(ByVal Value As String)
			_ClientID = Value
		End Set
	End Property

	''' <summary>
	''' Filled from CS.Name in the join. Like ClientID, it is never written by Save.
	''' </summary>
	Private _ClientName As String = String.Empty
	Public Property ClientName() As String
		Get
			Return _ClientName
		End Get
		Set(ByVal Value As String)
			_ClientName = Value
		End Set
	End Property

	''' <summary>
	''' Sent as a Long parameter and read back through NzLong, so a null column becomes 0.
	''' </summary>
	Private _Product As Long = 0
	Public Property Product As Long
		Get
			Return _Product
		End Get
		Set(value As Long)
			_Product = value
		End Set
	End Property

	Private _BRAROZOBatchID As String = String.Empty
	Public Property BRAROZOBatchID() As String
		Get
			Return _BRAROZOBatchID
		End Get
		Set(ByVal Value As String)
			_BRAROZOBatchID = Value
		End Set
	End Property

	Private _BRAROZOClientCompanyGUID As String = String.Empty
	Public Property BRAROZOClientCompanyGUID() As String
		Get
			Return _BRAROZOClientCompanyGUID
		End Get
		Set(ByVal Value As String)
			_BRAROZOClientCompanyGUID = Value
		End Set
	End Property

	Private _BRAROZOFileGUID As String = String.Empty
	Public Property BRAROZOFileGUID() As String
		Get
			Return _BRAROZOFileGUID
		End Get
		Set(ByVal Value As String)
			_BRAROZOFileGUID = Value
		End Set
	End Property

	Private _FullPath As String = String.Empty
	Public Property FullPath() As String
		Get
			Return _FullPath
		End Get
		Set(ByVal Value As String)
			_FullPath = Value
		End Set
	End Property

	Private _Description As String = String.Empty
	Public Property Description() As String
		Get
			Return _Description
		End Get
		Set(ByVal Value As String)
			_Description = Value
		End Set
	End Property

	Private _Status As String = String.Empty
	Public Property Status() As String
		Get
			Return _Status
		End Get
		Set(ByVal Value As String)
			_Status = Value
		End Set
	End Property

	Private _UploadResult As String = String.Empty
	Public Property UploadResult() As String
		Get
			Return _UploadResult
		End Get
		Set(ByVal Value As String)
			_UploadResult = Value
		End Set
	End Property

	''' <summary>
	''' Passed to the database as a Boolean parameter and read back through NzBoolean, so a null
	''' column becomes False.
	''' </summary>
	Private _ApproveRequest As Boolean = False
	Public Property ApproveRequest() As Boolean
		Get
			Return _ApproveRequest
		End Get
		Set(ByVal Value As Boolean)
			_ApproveRequest = Value
		End Set
	End Property

	Private _ApproveResult As String = String.Empty
	Public Property ApproveResult() As String
		Get
			Return _ApproveResult
		End Get
		Set(ByVal Value As String)
			_ApproveResult = Value
		End Set
	End Property

	Private _ApproveMessage As String = String.Empty
	Public Property ApproveMessage() As String
		Get
			Return _ApproveMessage
		End Get
		Set(ByVal Value As String)
			_ApproveMessage = Value
		End Set
	End Property

	Private _Staff As String = String.Empty
	Public Property Staff() As String
		Get
			Return _Staff
		End Get
		Set(ByVal Value As String)
			_Staff = Value
		End Set
	End Property

	''' <summary>
	''' DateCreated and LastUpdated both start at the moment the object is constructed, so an insert
	''' that never sets them stores that time. Loading a row replaces them, and a null column
	''' becomes Date.MinValue rather than Now.
	''' </summary>
	Private _DateCreated As Date = Now
	Public Property DateCreated() As Date
		Get
			Return _DateCreated
		End Get
		Set(ByVal Value As Date)
			_DateCreated = Value
		End Set
	End Property

	Private _LastUpdated As Date = Now
	Public Property LastUpdated() As Date
		Get
			Return _LastUpdated
		End Get
		Set(ByVal Value As Date)
			_LastUpdated = Value
		End Set
	End Property

	Private _LastUpdatedBy As String = String.Empty
	Public Property LastUpdatedBy() As String
		Get
			Return _LastUpdatedBy
		End Get
		Set(ByVal Value As String)
			_LastUpdatedBy = Value
		End Set
	End Property

	Private _LastActivityDate As Date = Nothing
	Public Property LastActivityDate() As Date
		Get
			Return _LastActivityDate
		End Get
		Set(ByVal Value As Date)
			_LastActivityDate = Value
		End Set
	End Property

	Private _LastActivityUser As String = String.Empty
	Public Property LastActivityUser() As String
		Get
			Return _LastActivityUser
		End Get
		Set(ByVal Value As String)
			_LastActivityUser = Value
		End Set
	End Property

	Private _RejectionReason As String = String.Empty

	Public Property RejectionReason() As String
		Get
			Return _RejectionReason
		End Get
		Set(ByVal value As String)
			_RejectionReason = value
		End Set
	End Property

	Private _ApprovalType As String = String.Empty

	Public Property ApprovalType() As String
		Get
			Return _ApprovalType
		End Get
		Set(ByVal value As String)
			_ApprovalType = value
		End Set
	End Property

#End Region

#Region " Constructors "

	Public Sub New()
		MyBase.New()
	End Sub

	''' <summary>
	''' The row must carry the joined Name and ClientID columns as well as the OpenspaceLog columns,
	''' because RowToClass reads every one by name.
	''' </summary>
	Public Sub New(ByVal pRow As DataRow)
		MyBase.New()
		RowToClass(pRow)
	End Sub

	''' <summary>
	''' Load's result is discarded here. If no row matches, the object keeps its defaults with RefNo
	''' 0, and a later Save would insert a new row.
	''' </summary>
	Public Sub New(ByVal pRefNo As Long)
		MyBase.New()
		Load(pRefNo)
	End Sub

	''' <summary>
	''' Overload resolution picks this constructor for a String argument, so a file GUID lookup
	''' runs. A Long argument uses the RefNo constructor instead.
	''' </summary>
	Public Sub New(ByVal pFileGUID As String)
		MyBase.New()
		Load(pFileGUID)
	End Sub

#End Region

#Region "Methods"

	''' <summary>
	''' The function has no declared return type, so it returns the Boolean as an Object. The result
	''' is True only when a row was found and mapped. Because of the INNER JOIN, a log row with no
	''' matching client detail row is not found.
	''' </summary>
	Public Function Load(ByVal pRefNo As Long)
		Dim lOK As Boolean = False
		Dim sSQL As String = "SELECT OL.*, CS.Name, CS.ClientID " &
												 "FROM OpenspaceLog AS OL " &
												 "INNER JOIN OpenspaceClientDetail AS CS ON OL.ClientCompanyGUID = CS.ClientCompanyGUID " &
												 "WHERE OL.RefNo = @RefNo"
		Dim Params(0) As DbParameter

		Try
			Params(0) = Parameter("@RefNo", pRefNo)
			lOK = GetData(sSQL, Params)
		Catch ex As Exception
			lOK = False
			Throw
		End Try

		Return lOK

	End Function
	''' <summary>
	''' Same query as the RefNo overload but keyed on BRAROZOFileGUID. If several rows share the id,
	''' only the first row returned is used.
	''' </summary>
	Public Function Load(ByVal pFileGUID As String)
		Dim lOK As Boolean = False
		Dim sSQL As String = "SELECT OL.*, CS.Name, CS.ClientID " &
												 "FROM OpenspaceLog AS OL " &
												 "INNER JOIN OpenspaceClientDetail AS CS ON OL.ClientCompanyGUID = CS.ClientCompanyGUID " &
												 "WHERE OL.BRAROZOFileGUID = @FGUID"
		Dim Params(0) As DbParameter

		Try
			Params(0) = Parameter("@FGUID", pFileGUID)
			lOK = GetData(sSQL, Params)
		Catch ex As Exception
			lOK = False
			Throw
		End Try

		Return lOK

	End Function

	''' <summary>
	''' Example: a new entry has RefNo 0, so InsertData runs; if the insert returns 57, RefNo
	''' becomes 57. The next Save then runs UpdateData with WHERE RefNo = 57.
	''' </summary>
	Public Function Save() As Boolean
		Dim lOK As Boolean = False

		If _RefNo = 0 Then
			lOK = InsertData()
		Else
			lOK = UpdateData()
		End If

		Return lOK

	End Function

	''' <summary>
	''' Builds the column list and the VALUES list side by side, and each column's parameter sits at
	''' the same index in Params. The array has 19 slots, indexes 0 to 18. Adding a column means
	''' growing the array and moving the closing parenthesis to the new last column.
	''' </summary>
	Private Function InsertData() As Boolean
		Dim lOK As Boolean = False
		Dim sbSQL As New StringBuilder
		Dim sbVal As New StringBuilder
		Dim Params(18) As DbParameter
		Dim lNewRefNo As Long = 0

		Try
			' The two builders keep column names and placeholders in the same order, and they are
			' joined just before execution.
			sbSQL.Append("INSERT INTO OpenspaceLog (")
			sbVal.Append(" VALUES(")

			sbSQL.Append("[BRAROZOBatchID], ")
			sbVal.Append("@IBID, ")
			Params(0) = Parameter("@IBID", _BRAROZOBatchID)

			sbSQL.Append("[BRAROZOClientCompanyGUID], ")
			sbVal.Append("@ICCG, ")
			Params(1) = Parameter("@ICCG", _BRAROZOClientCompanyGUID)

			sbSQL.Append("[BRAROZOFileGUID], ")
			sbVal.Append("@IFG, ")
			Params(2) = Parameter("@IFG", _BRAROZOFileGUID)

			sbSQL.Append("[FullPath], ")
			sbVal.Append("@FP, ")
			Params(3) = Parameter("@FP", _FullPath)

			sbSQL.Append("[Description], ")
			sbVal.Append("@Desc, ")
			Params(4) = Parameter("@Desc", _Description)

			sbSQL.Append("[Status], ")
			sbVal.Append("@STA, ")
			Params(5) = Parameter("@STA", _Status)

			sbSQL.Append("[UpLoadResult], ")
			sbVal.Append("@ULR, ")
			Params(6) = Parameter("@ULR", _UploadResult)

			sbSQL.Append("[ApproveRequest], ")
			sbVal.Append("@AREQ, ")
			Params(7) = Parameter("@AREQ", _ApproveRequest)

			sbSQL.Append("[ApproveResult], ")
			sbVal.Append("@ARES, ")
			Params(8) = Parameter("@ARES", _ApproveResult)

			sbSQL.Append("[ApproveMessage], ")
			sbVal.Append("@AMSG, ")
			Params(9) = Parameter("@AMSG", _ApproveMessage)

			sbSQL.Append("[Staff], ")
			sbVal.Append("@Staff, ")
			Params(10) = Parameter("@Staff", _Staff)

			sbSQL.Append("[DateCreated], ")
			sbVal.Append("@DC, ")
			' Dates are sent as "yyyy-MM-dd HH:mm:ss" strings, so fractions of a second are
			' dropped. For example, 14:05:09.750 is sent as 14:05:09. A reloaded entry can
			' therefore differ from the in-memory one when compared with Equals.
			Params(11) = Parameter("@DC", Format(_DateCreated, "yyyy-MM-dd HH:mm:ss"))

			sbSQL.Append("[LastUpdated], ")
			sbVal.Append("@LU, ")
			Params(12) = Parameter("@LU", Format(_LastUpdated, "yyyy-MM-dd HH:mm:ss"))

			sbSQL.Append("[LastUpdatedBy], ")
			sbVal.Append("@LUB, ")
			Params(13) = Parameter("@LUB", _LastUpdatedBy)

			sbSQL.Append("[Product], ")
			sbVal.Append("@PROD, ")
			Params(14) = Parameter("@PROD", _Product)

			sbSQL.Append("[LastActivityDate], ")
			sbVal.Append("@LAD, ")
			Params(15) = Parameter("@LAD", Format(_LastActivityDate, "yyyy-MM-dd HH:mm:ss"))

			sbSQL.Append("[LastActivityUser], ")
			sbVal.Append("@LAU, ")
			Params(16) = Parameter("@LAU", _LastActivityUser)

			sbSQL.Append("[RejectionReason], ")
			sbVal.Append("@RR, ")
			Params(17) = Parameter("@RR", _RejectionReason)

			' The last column closes both parenthesised lists instead of adding a trailing comma.
			sbSQL.Append("[ApprovalType]) ")
			sbVal.Append("@AppType) ")
			Params(18) = Parameter("@AppType", _ApprovalType)

			sbSQL.Append(sbVal.ToString)
			' A non-zero result is taken as the new RefNo. A zero result leaves RefNo at 0 and
			' returns False, so the next Save attempts another insert.
			lNewRefNo = ExecNonQueryParam(sbSQL.ToString, Params)
			If lNewRefNo <> 0 Then
				_RefNo = lNewRefNo
				lOK = True
			End If
			sbSQL = Nothing
			sbVal = Nothing
		Catch ex As Exception
			lOK = False
			Throw
		End Try

		Return lOK

	End Function

	Private Function UpdateData() As Boolean
		Dim lOK As Boolean = False
		Dim sbSQL As New StringBuilder
		Dim Params(19) As DbParameter

		Try
			sbSQL.Append("UPDATE OpenspaceLog SET ")

			sbSQL.Append("[BRAROZOBatchID] = @IBID, ")
			Params(0) = Parameter("@IBID", _BRAROZOBatchID)

			sbSQL.Append("[BRAROZOClientCompanyGUID] = @ICCG, ")
			Params(1) = Parameter("@ICCG", _BRAROZOClientCompanyGUID)

			sbSQL.Append("[BRAROZOFileGUID] = @IFG, ")
			Params(2) = Parameter("@IFG", _BRAROZOFileGUID)

			sbSQL.Append("[FullPath] = @FP, ")
			Params(3) = Parameter("@FP", _FullPath)

			sbSQL.Append("[Description] = @Desc, ")
			Params(4) = Parameter("@Desc", _Description)

			sbSQL.Append("[Status] = @STA, ")
			Params(5) = Parameter("@STA", _Status)

			sbSQL.Append("[UpLoadResult] = @ULR, ")
			Params(6) = Parameter("@ULR", _UploadResult)

			sbSQL.Append("[ApproveRequest] = @AREQ, ")
			Params(7) = Parameter("@AREQ", _ApproveRequest)

			sbSQL.Append("[ApproveResult] = @ARES, ")
			Params(8) = Parameter("@ARES", _ApproveResult)

			sbSQL.Append("[ApproveMessage] = @AMSG, ")
			Params(9) = Parameter("@AMSG", _ApproveMessage)

			sbSQL.Append("[Staff] = @Staff, ")
			Params(10) = Parameter("@Staff", _Staff)

			sbSQL.Append("[DateCreated] = @DC, ")
			Params(11) = Parameter("@DC", Format(_DateCreated, "yyyy-MM-dd HH:mm:ss"))

			sbSQL.Append("[LastUpdated] = @LU, ")
			Params(12) = Parameter("@LU", Format(_LastUpdated, "yyyy-MM-dd HH:mm:ss"))

			sbSQL.Append("[LastUpdatedBy] = @LUB, ")
			Params(13) = Parameter("@LUB", _LastUpdatedBy)

			sbSQL.Append("[Product] = @PROD, ")
			Params(14) = Parameter("@PROD", _Product)

			sbSQL.Append("[LastActivityDate] = @LAD, ")
			Params(15) = Parameter("@LAD", Format(_LastActivityDate, "yyyy-MM-dd HH:mm:ss"))

			sbSQL.Append("[LastActivityUser] = @LAU, ")
			Params(16) = Parameter("@LAU", _LastActivityUser)

			sbSQL.Append("[RejectionReason] = @RR, ")
			Params(17) = Parameter("@RR", _RejectionReason)

			' No trailing comma here, because the WHERE clause follows directly.
			sbSQL.Append("[ApprovalType] = @AppType ")
			Params(18) = Parameter("@AppType", _ApprovalType)

			sbSQL.Append("WHERE RefNo = @RefNo")
			Params(19) = Parameter("@RefNo", _RefNo)
			ExecNonQueryParam(sbSQL.ToString, Params)
			lOK = True
			sbSQL = Nothing
		Catch ex As Exception
			lOK = False
			Throw
		End Try

		Return lOK

	End Function

	''' <summary>
	''' Only the first row from ExecuteFirstDataRow is mapped. If no row comes back, the fields stay
	''' unchanged and the result is False. Exceptions from the data layer are rethrown to the
	''' caller.
	''' </summary>
	Private Function GetData(ByVal pSQL As String, ByVal ParamArray Params() As DbParameter) As Boolean
		Dim lOK As Boolean = False
		Dim dr As DataRow
		Try
			dr = Dac.ExecuteFirstDataRow(pSQL, Params)
			If Not dr Is Nothing Then
				lOK = RowToClass(dr)
			End If
		Catch ex As Exception
			lOK = False
			Throw
		End Try
		Return lOK
	End Function

	''' <summary>
	''' Every column name below must exist in the row, or the DataRow indexer throws, and the
	''' exception is rethrown. The Nz helpers replace null values with the defaults given. A Nothing
	''' row returns False and leaves all fields as they were.
	''' </summary>
	Private Function RowToClass(ByRef pRow As DataRow) As Boolean
		Dim lOK As Boolean = False
		Try

			If Not pRow Is Nothing Then

				_RefNo = NzLong(pRow("RefNo"), 0)
				_ClientName = NzString(pRow("Name"), "")
				_ClientID = NzString(pRow("ClientID"), "")
				_Product = NzLong(pRow("Product"), 0)
				_BRAROZOBatchID = NzString(pRow("BRAROZOBatchID"), "")
				_BRAROZOClientCompanyGUID = NzString(pRow("BRAROZOClientCompanyGUID"), "")
				_BRAROZOFileGUID = NzString(pRow("BRAROZOFileGUID"), "")
				_FullPath = NzString(pRow("FullPath"), "")
				_Description = NzString(pRow("Description"), "")
				_Status = NzString(pRow("Status"), "")
				' The column is spelled UpLoadResult, matching the name used in the INSERT and
				' UPDATE statements.
				_UploadResult = NzString(pRow("UpLoadResult"), "")
				_ApproveRequest = NzBoolean(pRow("ApproveRequest"), False)
				_ApproveResult = NzString(pRow("ApproveResult"), "")
				_ApproveMessage = NzString(pRow("ApproveMessage"), "")
				_Staff = NzString(pRow("Staff"), "")
				' A null date becomes Date.MinValue here, which differs from the Now default a new
				' object starts with.
				_DateCreated = NzDate(pRow("DateCreated"), Date.MinValue)
				_LastUpdated = NzDate(pRow("LastUpdated"), Date.MinValue)
				_LastUpdatedBy = NzString(pRow("LastUpdatedBy"), "")
				_LastActivityDate = NzDate(pRow("LastActivityDate"), Date.MinValue)
				_LastActivityUser = NzString(pRow("LastActivityUser"), "")
				_RejectionReason = NzString(pRow("RejectionReason"), "")
				_ApprovalType = NzString(pRow("ApprovalType"), "")

				lOK = True

			End If

		Catch ex As Exception
			lOK = False
			Throw
		End Try
		Return lOK
	End Function

	''' <summary>
	''' The runtime types must match exactly, so an instance of a derived type never equals a
	''' clsLogEntry. The checks below cover all 22 public properties and return False at the first
	''' difference. String comparison with = treats Nothing and an empty string as equal. Dates must
	''' match exactly, down to the tick.
	''' </summary>
	Public Overrides Function Equals(ByVal Obj As Object) As Boolean
		If Obj Is Nothing OrElse Not Me.GetType() Is Obj.GetType() Then
			Return False
		End If

		Dim LogEntry As clsLogEntry
		LogEntry = CType(Obj, clsLogEntry)
		If Not LogEntry.ApprovalType = Me.ApprovalType Then
			Return False
		ElseIf Not LogEntry.ApproveMessage = Me.ApproveMessage Then
			Return False
		ElseIf Not LogEntry.ApproveRequest = Me.ApproveRequest Then
			Return False
		ElseIf Not LogEntry.ApproveResult = Me.ApproveResult Then
			Return False
		ElseIf Not LogEntry.ClientID = Me.ClientID Then
			Return False
		ElseIf Not LogEntry.ClientName = Me.ClientName Then
			Return False
		ElseIf Not LogEntry.DateCreated = Me.DateCreated Then
			Return False
		ElseIf Not LogEntry.Description = Me.Description Then
			Return False
		ElseIf Not LogEntry.FullPath = Me.FullPath Then
			Return False
		ElseIf Not LogEntry.BRAROZOBatchID = Me.BRAROZOBatchID Then
			Return False
		ElseIf Not LogEntry.BRAROZOClientCompanyGUID = Me.BRAROZOClientCompanyGUID Then
			Return False
		ElseIf Not LogEntry.BRAROZOFileGUID = Me.BRAROZOFileGUID Then
			Return False
		ElseIf Not LogEntry.LastActivityDate = Me.LastActivityDate Then
			Return False
		ElseIf Not LogEntry.LastActivityUser = Me.LastActivityUser Then
			Return False
		ElseIf Not LogEntry.LastUpdated = Me.LastUpdated Then
			Return False
		ElseIf Not LogEntry.LastUpdatedBy = Me.LastUpdatedBy Then
			Return False
		ElseIf Not LogEntry.Product = Me.Product Then
			Return False
		ElseIf Not LogEntry.Refno = Me.Refno Then
			Return False
		ElseIf Not LogEntry.RejectionReason = Me.RejectionReason Then
			Return False
		ElseIf Not LogEntry.Staff = Me.Staff Then
			Return False
		ElseIf Not LogEntry.Status = Me.Status Then
			Return False
		ElseIf Not LogEntry.UploadResult = Me.UploadResult Then
			Return False
		Else
			LogEntry = Nothing
			Return True
		End If
	End Function

#End Region

End Class
