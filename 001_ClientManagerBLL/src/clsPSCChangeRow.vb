' Represents one row of the PSC_ChangeLog table as private fields behind change-tracking
' properties, and writes it back with parameterised INSERT or UPDATE statements. A row enters the
' object either through Load, which selects by RefNo and passes the first result through GetData
' to RowToClass, or through the DataRow constructor, which calls RowToClass directly. Save runs
' InsertData while RefNo is still 0 and UpdateData after that, so RefNo decides which statement
' runs, and it is set only by a successful insert or by a row that carries the IsLogRow marker.
' The Dirty flag is raised by any setter that changes a value and cleared after a successful load,
' insert or update. The public functions at the end run their own queries by company key or refno
' against PSC_ChangeLog and PSC_QuantificationStatementLog, and they read no instance state.
Imports DAC_DAL
Imports ClientManager_DAL
Imports System.Data.Common

Public Class clsPSCChangeRow

  ''' <summary>
  ''' Every non-empty date is sent to the database as text in this 24-hour pattern, so a value at
  ''' 2:07:09 pm renders its time part as 14:07:09. Any fraction of a second is dropped, so a saved
  ''' value can differ slightly from the one held in memory.
  ''' </summary>
  Private Const c_DateFormat As String = "yyyy-MM-dd HH:mm:ss"
  ''' <summary>
  ''' Nothing for a Date is the type's default value (Date.MinValue). RowToClass uses it as the
  ''' fallback for null date columns, and InsertData and UpdateData test each date against Nothing
  ''' to decide whether to write DBNull, so this value is what "no date" means throughout the class.
  ''' </summary>
  Private Const c_NullDate As Date = Nothing

#Region " Declarations"

  ''' <summary>
  ''' Database key of the row. 0 means the row has never been stored, which makes Save insert. It is
  ''' assigned only in InsertData after a positive key comes back and in RowToClass when the row is
  ''' flagged as a log row; no property setter writes it.
  ''' </summary>
  Private m_RefNo As Int64 = 0
  Private m_CompanyKey As Int64 = 0
  Private m_OfficerKey As Int64 = 0
  Private m_PersonKey As Int64 = 0
  ''' <summary>
  ''' String fields start as empty strings rather than Nothing. Both insert and update send an empty
  ''' string to the database as NULL, so "" and a missing value are stored the same way.
  ''' </summary>
  Private m_Title As String = String.Empty
  Private m_Forename As String = String.Empty
  Private m_Surname As String = String.Empty
  Private m_Name As String = String.Empty
  ''' <summary>
  ''' Date fields left at Nothing are treated as "no date" and written as DBNull; see c_NullDate.
  ''' </summary>
  Private m_DateOfBirth As Date = Nothing
  Private m_SAddress1 As String = String.Empty
  Private m_SAddress2 As String = String.Empty
  Private m_SAddress3 As String = String.Empty
  Private m_SAddress4 As String = String.Empty
  Private m_SPostcode As String = String.Empty
  Private m_SCountry As String = String.Empty
  Private m_RAddress1 As String = String.Empty
  Private m_RAddress2 As String = String.Empty
  Private m_RAddress3 As String = String.Empty
  Private m_RAddress4 As String = String.Empty
  Private m_RPostcode As String = String.Empty
  Private m_RCountry As String = String.Empty
  Private m_Nationality As String = String.Empty
  Private m_CountryOfResidence As String = String.Empty
  Private m_Notified As Date = Nothing
  Private m_Ceased As Date = Nothing
  Private m_DateResignedFiled As Date = Nothing
  Private m_LegalForm As String = String.Empty
  Private m_GovLaw As String = String.Empty
  Private m_RegisteredNumber As String = String.Empty
  Private m_PlaceOfReg As String = String.Empty
  ''' <summary>
  ''' Booleans are always written as their value, never as NULL, so False and "not set" are stored
  ''' the same way.
  ''' </summary>
  Private m_IsCorporation As Boolean = False
  Private m_Submitted As Date = Nothing
  ''' <summary>
  ''' Stored as a number in the PSCRowType column. The lookup queries near the end of the class
  ''' filter on the literal PSCRowType = 2 rather than on this enum.
  ''' </summary>
  Private m_PSCRowType As PSCChangeRowType = PSCChangeRowType.None
  Private m_DateChanged As Date = Nothing
  Private m_StatementType As String = String.Empty
  Private m_Statement As String = String.Empty
  ''' <summary>
  ''' The birth month and year are kept as numbers alongside the full DateOfBirth and are always
  ''' written as numbers, so an unset value is stored as 0, not as NULL.
  ''' </summary>
  Private m_DOBMonth As Int64 = 0
  Private m_DOBYear As Int64 = 0
  Private m_WithdrawalReason As String = String.Empty
  Private m_OfficerAddressType As String = String.Empty
  ''' <summary>
  ''' The five condition values are whole numbers that are always written as numbers. 0 is the
  ''' default here and the fallback RowToClass uses for a null column.
  ''' </summary>
  Private m_Condition1 As Int64 = 0
  Private m_Condition2 As Int64 = 0
  Private m_Condition3 As Int64 = 0
  Private m_Condition4 As Int64 = 0
  Private m_Condition5 As Int64 = 0
  ''' <summary>
  ''' Written and read as a plain number; no status values are interpreted anywhere in this class.
  ''' </summary>
  Private m_Status As Int64 = 0
  Private m_NotificationRow As Boolean = False
  ''' <summary>
  ''' Empty until set. IsPSCLogSubmittedID treats a stored non-empty value in this column as proof
  ''' that the row was submitted.
  ''' </summary>
  Private m_SubmissionID As String = String.Empty

  ''' <summary>
  ''' Copied from the IsLogRow column when RowToClass finds it, and forced to False when the column
  ''' is absent. It gates whether RefNo is taken from the row.
  ''' </summary>
  Private m_IsLogRow As Boolean = False   ' flags when the Row has come from the Change Log table
  ''' <summary>
  ''' Raised by any setter that actually changes a value. RowToClass clears it, and so do InsertData
  ''' (when a key comes back) and UpdateData (when no exception occurs). Direct field loads during
  ''' RowToClass never raise it.
  ''' </summary>
  Private m_Dirty As Boolean = False

#End Region

#Region " Properties"

  ''' <summary>
  ''' Read-only, so outside code cannot force Save to choose between insert and update; only loading
  ''' or inserting changes it.
  ''' </summary>
  Public ReadOnly Property RefNo() As Int64
    Get
      Return m_RefNo
    End Get
  End Property
  Public ReadOnly Property Dirty() As Boolean
    Get
      Return m_Dirty
    End Get
  End Property
  ''' <summary>
  ''' True only when the source row had an IsLogRow column that converts to True. Load always adds
  ''' that column; rows passed to the DataRow constructor may not have it.
  ''' </summary>
  Public ReadOnly Property IsFromChangeLog() As Boolean
    Get
      Return m_IsLogRow
    End Get
  End Property

  ''' <summary>
  ''' Each setter follows the same pattern: it assigns and raises Dirty only when the new value
  ''' differs, so assigning the current value again leaves Dirty as it was.
  ''' </summary>
  Public Property CompanyKey() As Int64
    Get
      Return m_CompanyKey
    End Get
    Set(ByVal Value As Int64)
      If m_CompanyKey <> Value Then
        m_CompanyKey = Value
        m_Dirty = True
      End If
    End Set
  End Property
  Public Property OfficerKey() As Int64
    Get
      Return m_OfficerKey
    End Get
    Set(ByVal Value As Int64)
      If m_OfficerKey <> Value Then
        m_OfficerKey = Value
        m_Dirty = True
      End If
    End Set
  End Property
  Public Property PersonKey() As Int64
    Get
      Return m_PersonKey
    End Get
    Set(ByVal Value As Int64)
      If m_PersonKey <> Value Then
        m_PersonKey = Value
        m_Dirty = True
      End If
    End Set
  End Property
  ''' <summary>
  ''' The string setters use VB's &lt;&gt; operator, which treats Nothing and "" as equal.
  ''' </summary>
  Public Property Title() As String
    Get
      Return m_Title
    End Get
    Set(ByVal Value As String)
      ' For example, assigning Nothing while m_Title is "" fails this test, so the field stays ""
      ' and Dirty is not raised.
      If m_Title <> Value Then
        m_Title = Value
        m_Dirty = True
      End If
    End Set
  End Property
  Public Property Forename() As String
    Get
      Return m_Forename
    End Get
    Set(ByVal Value As String)
      If m_Forename <> Value Then
        m_Forename = Value
        m_Dirty = True
      End If
    End Set
  End Property
  Public Property Surname() As String
    Get
      Return m_Surname
    End Get
    Set(ByVal Value As String)
      If m_Surname <> Value Then
        m_Surname = Value
        m_Dirty = True
      End If
    End Set
  End Property
  Public Property Name() As String
    Get
      Return m_Name
    End Get
    Set(ByVal Value As String)
      If m_Name <> Value Then
        m_Name = Value
        m_Dirty = True
      End If
    End Set
  End Property
  ''' <summary>
  ''' Date setters compare whole values, including the time of day, so changing only the time still
  ''' marks the row dirty.
  ''' </summary>
  Public Property [DateOfBirth]() As Date
    Get
      Return m_DateOfBirth
    End Get
    Set(ByVal Value As Date)
      If m_DateOfBirth <> Value Then
        m_DateOfBirth = Value
        m_Dirty = True
      End If
    End Set
  End Property
  Public Property ServiceAddress1() As String
    Get
      Return m_SAddress1
    End Get
    Set(ByVal Value As String)
      If m_SAddress1 <> Value Then
        m_SAddress1 = Value
        m_Dirty = True
      End If
    End Set
  End Property
  Public Property ServiceAddress2() As String
    Get
      Return m_SAddress2
    End Get
    Set(ByVal Value As String)
      If m_SAddress2 <> Value Then
        m_SAddress2 = Value
        m_Dirty = True
      End If
    End Set
  End Property
  Public Property ServiceAddress3() As String
    Get
      Return m_SAddress3
    End Get
    Set(ByVal Value As String)
      If m_SAddress3 <> Value Then
        m_SAddress3 = Value
        m_Dirty = True
      End If
    End Set
  End Property
  Public Property ServiceAddress4() As String
    Get
      Return m_SAddress4
    End Get
    Set(ByVal Value As String)
      If m_SAddress4 <> Value Then
        m_SAddress4 = Value
        m_Dirty = True
      End If
    End Set
  End Property
  Public Property ServicePostcode() As String
    Get
      Return m_SPostcode
    End Get
    Set(ByVal Value As String)
      If m_SPostcode <> Value Then
        m_SPostcode = Value
        m_Dirty = True
      End If
    End Set
  End Property
  Public Property ServiceCountry() As String
    Get
      Return m_SCountry
    End Get
    Set(ByVal Value As String)
      If m_SCountry <> Value Then
        m_SCountry = Value
        m_Dirty = True
      End If
    End Set
  End Property
  Public Property ResidentialAddress1() As String
    Get
      Return m_RAddress1
    End Get
    Set(ByVal Value As String)
      If m_RAddress1 <> Value Then
        m_RAddress1 = Value
        m_Dirty = True
      End If
    End Set
  End Property
  Public Property ResidentialAddress2() As String
    Get
      Return m_RAddress2
    End Get
    Set(ByVal Value As String)
      If m_RAddress2 <> Value Then
        m_RAddress2 = Value
        m_Dirty = True
      End If
    End Set
  End Property
  Public Property ResidentialAddress3() As String
    Get
      Return m_RAddress3
    End Get
    Set(ByVal Value As String)
      If m_RAddress3 <> Value Then
        m_RAddress3 = Value
        m_Dirty = True
      End If
    End Set
  End Property
  Public Property ResidentialAddress4() As String
    Get
      Return m_RAddress4
    End Get
    Set(ByVal Value As String)
      If m_RAddress4 <> Value Then
        m_RAddress4 = Value
        m_Dirty = True
      End If
    End Set
  End Property
  Public Property ResidentialPostcode() As String
    Get
      Return m_RPostcode
    End Get
    Set(ByVal Value As String)
      If m_RPostcode <> Value Then
        m_RPostcode = Value
        m_Dirty = True
      End If
    End Set
  End Property
  Public Property ResidentialCountry() As String
    Get
      Return m_RCountry
    End Get
    Set(ByVal Value As String)
      If m_RCountry <> Value Then
        m_RCountry = Value
        m_Dirty = True
      End If
    End Set
  End Property
  Public Property Nationality() As String
    Get
      Return m_Nationality
    End Get
    Set(ByVal Value As String)
      If m_Nationality <> Value Then
        m_Nationality = Value
        m_Dirty = True
      End If
    End Set
  End Property
  Public Property CountryOfResidence() As String
    Get
      Return m_CountryOfResidence
    End Get
    Set(ByVal Value As String)
      If m_CountryOfResidence <> Value Then
        m_CountryOfResidence = Value
        m_Dirty = True
      End If
    End Set
  End Property
  ''' <summary>
  ''' DateNotified, DateCeased and DateResignedFiled are stored in columns named Notified, Ceased
  ''' and DateResignedFiled; the property and column names do not always match, so check InsertData
  ''' when renaming.
  ''' </summary>
  Public Property DateNotified() As Date
    Get
      Return m_Notified
    End Get
    Set(ByVal Value As Date)
      If m_Notified <> Value Then
        m_Notified = Value
        m_Dirty = True
      End If
    End Set
  End Property
  Public Property DateCeased() As Date
    Get
      Return m_Ceased
    End Get
    Set(ByVal Value As Date)
      If m_Ceased <> Value Then
        m_Ceased = Value
        m_Dirty = True
      End If
    End Set
  End Property
  Public Property DateResignedFiled() As Date
    Get
      Return m_DateResignedFiled
    End Get
    Set(ByVal Value As Date)
      If m_DateResignedFiled <> Value Then
        m_DateResignedFiled = Value
        m_Dirty = True
      End If
    End Set
  End Property
  Public Property LegalForm() As String
    Get
      Return m_LegalForm
    End Get
    Set(ByVal Value As String)
      If m_LegalForm <> Value Then
        m_LegalForm = Value
        m_Dirty = True
      End If
    End Set
  End Property
  Public Property GovLaw() As String
    Get
      Return m_GovLaw
    End Get
    Set(ByVal Value As String)
      If m_GovLaw <> Value Then
        m_GovLaw = Value
        m_Dirty = True
      End If
    End Set
  End Property
  Public Property RegisteredNumber() As String
    Get
      Return m_RegisteredNumber
    End Get
    Set(ByVal Value As String)
      If m_RegisteredNumber <> Value Then
        m_RegisteredNumber = Value
        m_Dirty = True
      End If
    End Set
  End Property
  ''' <summary>
  ''' Backed by the PlaceOfReg column.
  ''' </summary>
  Public Property PlaceOfRegistration() As String
    Get
      Return m_PlaceOfReg
    End Get
    Set(ByVal Value As String)
      If m_PlaceOfReg <> Value Then
        m_PlaceOfReg = Value
        m_Dirty = True
      End If
    End Set
  End Property
  ''' <summary>
  ''' Written to a column spelled Iscorporation in the SQL and read from IsCorporation in
  ''' RowToClass.
  ''' </summary>
  Public Property IsCorporation() As Boolean
    Get
      Return m_IsCorporation
    End Get
    Set(ByVal Value As Boolean)
      If m_IsCorporation <> Value Then
        m_IsCorporation = Value
        m_Dirty = True
      End If
    End Set
  End Property
  ''' <summary>
  ''' Enum comparison; a change of row type raises Dirty like any other field.
  ''' </summary>
  Public Property PSCRowType() As PSCChangeRowType
    Get
      Return m_PSCRowType
    End Get
    Set(ByVal Value As PSCChangeRowType)
      If m_PSCRowType <> Value Then
        m_PSCRowType = Value
        m_Dirty = True
      End If
    End Set
  End Property
  Public Property DateChanged() As Date
    Get
      Return m_DateChanged
    End Get
    Set(ByVal Value As Date)
      If m_DateChanged <> Value Then
        m_DateChanged = Value
        m_Dirty = True
      End If
    End Set
  End Property
  Public Property StatementType() As String
    Get
      Return m_StatementType
    End Get
    Set(ByVal Value As String)
      If m_StatementType <> Value Then
        m_StatementType = Value
        m_Dirty = True
      End If
    End Set
  End Property
  Public Property Statement() As String
    Get
      Return m_Statement
    End Get
    Set(ByVal Value As String)
      If m_Statement <> Value Then
        m_Statement = Value
        m_Dirty = True
      End If
    End Set
  End Property
  ''' <summary>
  ''' No range check is applied, so any Int64 is accepted here and written as given.
  ''' </summary>
  Public Property DOBMonth() As Int64
    Get
      Return m_DOBMonth
    End Get
    Set(ByVal Value As Int64)
      If m_DOBMonth <> Value Then
        m_DOBMonth = Value
        m_Dirty = True
      End If
    End Set
  End Property
  Public Property DOBYear() As Int64
    Get
      Return m_DOBYear
    End Get
    Set(ByVal Value As Int64)
      If m_DOBYear <> Value Then
        m_DOBYear = Value
        m_Dirty = True
      End If
    End Set
  End Property
  Public Property WithdrawalReason() As String
    Get
      Return m_WithdrawalReason
    End Get
    Set(ByVal Value As String)
      If m_WithdrawalReason <> Value Then
        m_WithdrawalReason = Value
        m_Dirty = True
      End If
    End Set
  End Property
  Public Property OfficerAddressType() As String
    Get
      Return m_OfficerAddressType
    End Get
    Set(ByVal Value As String)
      If m_OfficerAddressType <> Value Then
        m_OfficerAddressType = Value
        m_Dirty = True
      End If
    End Set
  End Property
  ''' <summary>
  ''' Condition1 to Condition5 are independent numeric columns that share the same change-tracking
  ''' pattern.
  ''' </summary>
  Public Property Condition1() As Int64
    Get
      Return m_Condition1
    End Get
    Set(ByVal Value As Int64)
      If m_Condition1 <> Value Then
        m_Condition1 = Value
        m_Dirty = True
      End If
    End Set
  End Property
  Public Property Condition2() As Int64
    Get
      Return m_Condition2
    End Get
    Set(ByVal Value As Int64)
      If m_Condition2 <> Value Then
        m_Condition2 = Value
        m_Dirty = True
      End If
    End Set
  End Property
  Public Property Condition3() As Int64
    Get
      Return m_Condition3
    End Get
    Set(ByVal Value As Int64)
      If m_Condition3 <> Value Then
        m_Condition3 = Value
        m_Dirty = True
      End If
    End Set
  End Property
  Public Property Condition4() As Int64
    Get
      Return m_Condition4
    End Get
    Set(ByVal Value As Int64)
      If m_Condition4 <> Value Then
        m_Condition4 = Value
        m_Dirty = True
      End If
    End Set
  End Property
  Public Property Condition5() As Int64
    Get
      Return m_Condition5
    End Get
    Set(ByVal Value As Int64)
      If m_Condition5 <> Value Then
        m_Condition5 = Value
        m_Dirty = True
      End If
    End Set
  End Property

  ''' <summary>
  ''' Status is stored exactly as assigned.
  ''' </summary>
  Public Property Status() As Int64
    Get
      Return m_Status
    End Get
    Set(ByVal Value As Int64)
      If m_Status <> Value Then
        m_Status = Value
        m_Dirty = True
      End If
    End Set
  End Property
  ''' <summary>
  ''' Submitted is the column that IsPSCLogSubmittedDate and IsPSCWithdrawlAccepted test for a
  ''' non-null value.
  ''' </summary>
  Public Property Submitted() As Date
    Get
      Return m_Submitted
    End Get
    Set(ByVal Value As Date)
      If m_Submitted <> Value Then
        m_Submitted = Value
        m_Dirty = True
      End If
    End Set
  End Property
  ''' <summary>
  ''' Written to and read from the NotificationRow column; no logic in this class branches on it.
  ''' </summary>
  Public Property NotificationRow() As Boolean
    Get
      Return m_NotificationRow
    End Get
    Set(ByVal Value As Boolean)
      If m_NotificationRow <> Value Then
        m_NotificationRow = Value
        m_Dirty = True
      End If
    End Set
  End Property
  ''' <summary>
  ''' Written as NULL when empty, which is what IsPSCLogSubmittedID later reads as not submitted.
  ''' </summary>
  Public Property SubmissionID() As String
    Get
      Return m_SubmissionID
    End Get
    Set(ByVal Value As String)
      If m_SubmissionID <> Value Then
        m_SubmissionID = Value
        m_Dirty = True
      End If
    End Set
  End Property

#End Region

#Region " Constructors"

  ''' <summary>
  ''' Leaves every field at its default, including RefNo 0, so the first Save inserts a new row.
  ''' </summary>
  Public Sub New()
  End Sub

  ''' <summary>
  ''' The Boolean from Load is discarded. If the refno is 0 or no row matches, the object keeps its
  ''' defaults with RefNo 0, and a later Save would insert rather than update. Callers can check
  ''' RefNo afterwards.
  ''' </summary>
  Public Sub New(ByVal pRefNo As Int64)
    Load(pRefNo)
  End Sub

  ''' <summary>
  ''' A null row leaves the object at its defaults. A row without an IsLogRow column still fills the
  ''' data fields but leaves RefNo at 0, so Save on such an object inserts a new row instead of
  ''' updating the source row.
  ''' </summary>
  Public Sub New(ByVal Row As DataRow)

    If Row IsNot Nothing Then
      RowToClass(Row)
    End If

  End Sub

#End Region

#Region " Base Function Implementations"

  ''' <summary>
  ''' Fills the object from the change-log row with this RefNo. It returns True only when a row is
  ''' found and converted without error. A failed load leaves the existing fields unchanged.
  ''' </summary>
  Public Function Load(ByVal pRefno As Int64) As Boolean

    Dim ReturnValue As Boolean = False
    Dim strSQL As String

    'if the databasekey is zero, do not attempt to load
    If pRefno = 0 Then Return ReturnValue

    ' One-element array (index 0) holding the single @Refno parameter; it is passed straight
    ' through to GetData's ParamArray.
    Dim Params(0) As DbParameter
    Params(0) = Dac.Parameter("@Refno", pRefno)

    ' The constant IsLogRow column is what RowToClass checks before taking RefNo. Without it, the
    ' loaded object would keep RefNo 0 and its next Save would insert a duplicate instead of
    ' updating this row.
    strSQL = "SELECT *, -1 AS [IsLogRow] FROM [PSC_ChangeLog] WHERE [RefNo] = @Refno"
    ReturnValue = GetData(strSQL, Params)

    Return ReturnValue

  End Function

  ''' <summary>
  ''' Chooses the statement from RefNo alone; Dirty is not consulted, so an unchanged object is
  ''' still written. For example, a new object with RefNo 0 goes to InsertData, picks up the new
  ''' key, and its next Save goes to UpdateData.
  ''' </summary>
  Public Function Save() As Boolean
    If m_RefNo = 0 Then
      Return InsertData()
    Else
      Return UpdateData()
    End If
  End Function

#End Region

#Region " Insert / Update"

  ''' <summary>
  ''' Builds the column list and the VALUES list in two parallel builders, with Params filled in the
  ''' same order. A column, its placeholder and its parameter name must be added together, and the
  ''' array size must grow to match. It returns True only when a positive key comes back.
  ''' </summary>
  Private Function InsertData() As Boolean

    Dim ReturnValue As Boolean = False
    Dim sbSQl As New System.Text.StringBuilder
    Dim sbParamaters As New System.Text.StringBuilder
    ' Upper bound 46 gives 47 slots, one per column from CompanyKey (0) through SubmissionID (46).
    Dim Params(46) As DbParameter
    Dim NewKey As Int64 = 0

    Try

      sbSQl.Append("INSERT INTO [PSC_ChangeLog] (")
      sbParamaters.Append(" VALUES(")

      sbSQl.Append("[CompanyKey], ")
      sbParamaters.Append("@CKEY, ")
      Params(0) = Dac.Parameter("@CKEY", m_CompanyKey)

      sbSQl.Append("[OfficerKey], ")
      sbParamaters.Append("@OKEY, ")
      Params(1) = Dac.Parameter("@OKEY", m_OfficerKey)

      sbSQl.Append("[PersonKey], ")
      sbParamaters.Append("@PKEY, ")
      Params(2) = Dac.Parameter("@PKEY", m_PersonKey)

      sbSQl.Append("[Title], ")
      sbParamaters.Append("@Title, ")
      ' Empty or Nothing strings become DBNull, so the column is stored as NULL rather than as an
      ' empty string.
      If String.IsNullOrEmpty(m_Title) Then
        Params(3) = Dac.Parameter("@Title", DBNull.Value)
      Else
        Params(3) = Dac.Parameter("@Title", m_Title)
      End If

      sbSQl.Append("[Forename], ")
      sbParamaters.Append("@Forename, ")
      If String.IsNullOrEmpty(m_Forename) Then
        Params(4) = Dac.Parameter("@Forename", DBNull.Value)
      Else
        Params(4) = Dac.Parameter("@Forename", m_Forename)
      End If

      sbSQl.Append("[Surname], ")
      sbParamaters.Append("@Surname, ")
      If String.IsNullOrEmpty(m_Surname) Then
        Params(5) = Dac.Parameter("@Surname", DBNull.Value)
      Else
        Params(5) = Dac.Parameter("@Surname", m_Surname)
      End If

      sbSQl.Append("[Name], ")
      sbParamaters.Append("@Name, ")
      If String.IsNullOrEmpty(m_Name) Then
        Params(6) = Dac.Parameter("@Name", DBNull.Value)
      Else
        Params(6) = Dac.Parameter("@Name", m_Name)
      End If

      sbSQl.Append("[DateofBirth], ")
      sbParamaters.Append("@DOB, ")
      ' A date still equal to Nothing is written as NULL. Any other date is sent as text in
      ' c_DateFormat, which leaves the conversion back to a date to the database.
      If m_DateOfBirth = Nothing Then
        Params(7) = Dac.Parameter("@DOB", DBNull.Value)
      Else
        Params(7) = Dac.Parameter("@DOB", Format(m_DateOfBirth, c_DateFormat))
      End If

      sbSQl.Append("[SAddress1], ")
      sbParamaters.Append("@SADR1, ")
      If String.IsNullOrEmpty(m_SAddress1) Then
        Params(8) = Dac.Parameter("@SADR1", DBNull.Value)
      Else
        Params(8) = Dac.Parameter("@SADR1", m_SAddress1)
      End If

      sbSQl.Append("[SAddress2], ")
      sbParamaters.Append("@SADR2, ")
      If String.IsNullOrEmpty(m_SAddress2) Then
        Params(9) = Dac.Parameter("@SADR2", DBNull.Value)
      Else
        Params(9) = Dac.Parameter("@SADR2", m_SAddress2)
      End If

      sbSQl.Append("[SAddress3], ")
      sbParamaters.Append("@SADR3, ")
      If String.IsNullOrEmpty(m_SAddress3) Then
        Params(10) = Dac.Parameter("@SADR3", DBNull.Value)
      Else
        Params(10) = Dac.Parameter("@SADR3", m_SAddress3)
      End If

      sbSQl.Append("[SAddress4], ")
      sbParamaters.Append("@SADR4, ")
      If String.IsNullOrEmpty(m_SAddress4) Then
        Params(11) = Dac.Parameter("@SADR4", DBNull.Value)
      Else
        Params(11) = Dac.Parameter("@SADR4", m_SAddress4)
      End If

      sbSQl.Append("[SPostcode], ")
      sbParamaters.Append("@SPCode, ")
      If String.IsNullOrEmpty(m_SPostcode) Then
        Params(12) = Dac.Parameter("@SPCode", DBNull.Value)
      Else
        Params(12) = Dac.Parameter("@SPCode", m_SPostcode)
      End If

      sbSQl.Append("[SCountry], ")
      sbParamaters.Append("@SCountry, ")
      If String.IsNullOrEmpty(m_SCountry) Then
        Params(13) = Dac.Parameter("@SCountry", DBNull.Value)
      Else
        Params(13) = Dac.Parameter("@SCountry", m_SCountry)
      End If

      sbSQl.Append("[RAddress1], ")
      sbParamaters.Append("@RADR1, ")
      If String.IsNullOrEmpty(m_RAddress1) Then
        Params(14) = Dac.Parameter("@RADR1", DBNull.Value)
      Else
        Params(14) = Dac.Parameter("@RADR1", m_RAddress1)
      End If

      sbSQl.Append("[RAddress2], ")
      sbParamaters.Append("@RADR2, ")
      If String.IsNullOrEmpty(m_RAddress2) Then
        Params(15) = Dac.Parameter("@RADR2", DBNull.Value)
      Else
        Params(15) = Dac.Parameter("@RADR2", m_RAddress2)
      End If

      sbSQl.Append("[RAddress3], ")
      sbParamaters.Append("@RADR3, ")
      If String.IsNullOrEmpty(m_RAddress3) Then
        Params(16) = Dac.Parameter("@RADR3", DBNull.Value)
      Else
        Params(16) = Dac.Parameter("@RADR3", m_RAddress3)
      End If

      sbSQl.Append("[RAddress4], ")
      sbParamaters.Append("@RADR4, ")
      If String.IsNullOrEmpty(m_RAddress4) Then
        Params(17) = Dac.Parameter("@RADR4", DBNull.Value)
      Else
        Params(17) = Dac.Parameter("@RADR4", m_RAddress4)
      End If

      sbSQl.Append("[RPostcode], ")
      sbParamaters.Append("@RPCode, ")
      If String.IsNullOrEmpty(m_RPostcode) Then
        Params(18) = Dac.Parameter("@RPCode", DBNull.Value)
      Else
        Params(18) = Dac.Parameter("@RPCode", m_RPostcode)
      End If

      sbSQl.Append("[RCountry], ")
      sbParamaters.Append("@RCountry, ")
      If String.IsNullOrEmpty(m_RCountry) Then
        Params(19) = Dac.Parameter("@RCountry", DBNull.Value)
      Else
        Params(19) = Dac.Parameter("@RCountry", m_RCountry)
      End If

      sbSQl.Append("[Nationality], ")
      sbParamaters.Append("@Nation, ")
      If String.IsNullOrEmpty(m_Nationality) Then
        Params(20) = Dac.Parameter("@Nation", DBNull.Value)
      Else
        Params(20) = Dac.Parameter("@Nation", m_Nationality)
      End If

      sbSQl.Append("[CountryOfResidence], ")
      sbParamaters.Append("@COR, ")
      If String.IsNullOrEmpty(m_CountryOfResidence) Then
        Params(21) = Dac.Parameter("@COR", DBNull.Value)
      Else
        Params(21) = Dac.Parameter("@COR", m_CountryOfResidence)
      End If

      sbSQl.Append("[Notified], ")
      sbParamaters.Append("@Notified, ")
      If m_Notified = Nothing Then
        Params(22) = Dac.Parameter("@Notified", DBNull.Value)
      Else
        Params(22) = Dac.Parameter("@Notified", Format(m_Notified, c_DateFormat))
      End If

      sbSQl.Append("[Ceased], ")
      sbParamaters.Append("@Ceased, ")
      If m_Ceased = Nothing Then
        Params(23) = Dac.Parameter("@Ceased", DBNull.Value)
      Else
        Params(23) = Dac.Parameter("@Ceased", Format(m_Ceased, c_DateFormat))
      End If

      sbSQl.Append("[DateResignedFiled], ")
      sbParamaters.Append("@DRF, ")
      If m_DateResignedFiled = Nothing Then
        Params(24) = Dac.Parameter("@DRF", DBNull.Value)
      Else
        Params(24) = Dac.Parameter("@DRF", Format(m_DateResignedFiled, c_DateFormat))
      End If


      sbSQl.Append("[LegalForm], ")
      sbParamaters.Append("@LF, ")
      If String.IsNullOrEmpty(m_LegalForm) Then
        Params(25) = Dac.Parameter("@LF", DBNull.Value)
      Else
        Params(25) = Dac.Parameter("@LF", m_LegalForm)
      End If

      sbSQl.Append("[GovLaw], ")
      sbParamaters.Append("@GL, ")
      If String.IsNullOrEmpty(m_GovLaw) Then
        Params(26) = Dac.Parameter("@GL", DBNull.Value)
      Else
        Params(26) = Dac.Parameter("@GL", m_GovLaw)
      End If

      sbSQl.Append("[RegisteredNumber], ")
      sbParamaters.Append("@RN, ")
      If String.IsNullOrEmpty(m_RegisteredNumber) Then
        Params(27) = Dac.Parameter("@RN", DBNull.Value)
      Else
        Params(27) = Dac.Parameter("@RN", m_RegisteredNumber)
      End If

      sbSQl.Append("[PlaceOfReg], ")
      sbParamaters.Append("@POR, ")
      If String.IsNullOrEmpty(m_PlaceOfReg) Then
        Params(28) = Dac.Parameter("@POR", DBNull.Value)
      Else
        Params(28) = Dac.Parameter("@POR", m_PlaceOfReg)
      End If

      ' The column name here is spelled Iscorporation; the parameter carries the Boolean as is, so
      ' it is never NULL.
      sbSQl.Append("[Iscorporation], ")
      sbParamaters.Append("@IC, ")
      Params(29) = Dac.Parameter("@IC", m_IsCorporation)

      sbSQl.Append("[Submitted], ")
      sbParamaters.Append("@Submitted, ")
      If m_Submitted = Nothing Then
        Params(30) = Dac.Parameter("@Submitted", DBNull.Value)
      Else
        Params(30) = Dac.Parameter("@Submitted", Format(m_Submitted, c_DateFormat))
      End If

      ' The enum value is handed to Dac.Parameter as it is, without an explicit conversion to a
      ' number.
      sbSQl.Append("[PSCRowType], ")
      sbParamaters.Append("@PSCRT, ")
      Params(31) = Dac.Parameter("@PSCRT", m_PSCRowType)

      sbSQl.Append("[DateChanged], ")
      sbParamaters.Append("@DateCh, ")
      If m_DateChanged = Nothing Then
        Params(32) = Dac.Parameter("@DateCh", DBNull.Value)
      Else
        Params(32) = Dac.Parameter("@DateCh", Format(m_DateChanged, c_DateFormat))
      End If

      sbSQl.Append("[StatementType], ")
      sbParamaters.Append("@STT, ")
      If String.IsNullOrEmpty(m_StatementType) Then
        Params(33) = Dac.Parameter("@STT", DBNull.Value)
      Else
        Params(33) = Dac.Parameter("@STT", m_StatementType)
      End If

      sbSQl.Append("[Statement], ")
      sbParamaters.Append("@STM, ")
      If String.IsNullOrEmpty(m_Statement) Then
        Params(34) = Dac.Parameter("@STM", DBNull.Value)
      Else
        Params(34) = Dac.Parameter("@STM", m_Statement)
      End If

      ' The month and year numbers are sent even when 0, unlike the string and date fields.
      sbSQl.Append("[DOBMonth], ")
      sbParamaters.Append("@DMON, ")
      Params(35) = Dac.Parameter("@DMON", m_DOBMonth)

      sbSQl.Append("[DOBYear], ")
      sbParamaters.Append("@DYR, ")
      Params(36) = Dac.Parameter("@DYR", m_DOBYear)

      sbSQl.Append("[WithdrawalReason], ")
      sbParamaters.Append("@WR, ")
      If String.IsNullOrEmpty(m_WithdrawalReason) Then
        Params(37) = Dac.Parameter("@WR", DBNull.Value)
      Else
        Params(37) = Dac.Parameter("@WR", m_WithdrawalReason)
      End If

      sbSQl.Append("[OfficerAddressType], ")
      sbParamaters.Append("@OAT, ")
      If String.IsNullOrEmpty(m_OfficerAddressType) Then
        Params(38) = Dac.Parameter("@OAT", DBNull.Value)
      Else
        Params(38) = Dac.Parameter("@OAT", m_OfficerAddressType)
      End If

      sbSQl.Append("[Condition1], ")
      sbParamaters.Append("@CON1, ")
      Params(39) = Dac.Parameter("@CON1", m_Condition1)

      sbSQl.Append("[Condition2], ")
      sbParamaters.Append("@CON2, ")
      Params(40) = Dac.Parameter("@CON2", m_Condition2)

      sbSQl.Append("[Condition3], ")
      sbParamaters.Append("@CON3, ")
      Params(41) = Dac.Parameter("@CON3", m_Condition3)

      sbSQl.Append("[Condition4], ")
      sbParamaters.Append("@CON4, ")
      Params(42) = Dac.Parameter("@CON4", m_Condition4)

      sbSQl.Append("[Condition5], ")
      sbParamaters.Append("@CON5, ")
      Params(43) = Dac.Parameter("@CON5", m_Condition5)

      sbSQl.Append("[Status], ")
      sbParamaters.Append("@STATUS, ")
      Params(44) = Dac.Parameter("@STATUS", m_Status)

      sbSQl.Append("[NotificationRow], ")
      sbParamaters.Append("@NROW, ")
      Params(45) = Dac.Parameter("@NROW", m_NotificationRow)

      ' SubmissionID is the last column, so this append closes the column list with ")" instead of
      ' a trailing comma, and the next line closes the VALUES list the same way. A new column must
      ' go before this pair.
      sbSQl.Append("[SubmissionID]) ")
      sbParamaters.Append("@SUBID) ")
      If String.IsNullOrEmpty(m_SubmissionID) Then
        Params(46) = Dac.Parameter("@SUBID", DBNull.Value)
      Else
        Params(46) = Dac.Parameter("@SUBID", m_SubmissionID)
      End If

      ' Joins the VALUES clause onto the column list to form the full INSERT statement.
      sbSQl.Append(sbParamaters.ToString)

      ' The value returned by ExecNonQueryParam is taken as the new row's key. Only a value above
      ' 0 counts as success; anything else leaves RefNo at 0 and Dirty unchanged, so the next Save
      ' tries to insert again.
      NewKey = Dac.ExecNonQueryParam(sbSQl.ToString, Params)
      If NewKey > 0 Then
        m_RefNo = NewKey
        m_Dirty = False
        ReturnValue = True
      End If

    Catch ex As Exception
      ' Any exception gives False. RefNo is assigned only after a positive key, so it stays 0 and
      ' a retry still inserts.
      ReturnValue = False
    End Try

    Return ReturnValue

  End Function

  Private Function UpdateData() As Boolean

    Dim ReturnValue As Boolean = False
    Dim sbSql As New System.Text.StringBuilder
    ' Upper bound 47 gives 48 slots: the 47 column values plus the @Refno key used in the WHERE
    ' clause.
    Dim Params(47) As DbParameter

    Try
      ' Each SET fragment ends in a comma except the SubmissionID fragment, which must stay last
      ' because the WHERE clause follows it directly.
      sbSql.Append("UPDATE [PSC_ChangeLog] SET ")
      sbSql.Append("[CompanyKey] = @CKEY, ")
      Params(0) = Dac.Parameter("@CKEY", m_CompanyKey)

      sbSql.Append("[OfficerKey] = @OKEY, ")
      Params(1) = Dac.Parameter("@OKEY", m_OfficerKey)

      sbSql.Append("[PersonKey] = @PKEY, ")
      Params(2) = Dac.Parameter("@PKEY", m_PersonKey)

      sbSql.Append("[Title] = @Title, ")
      If String.IsNullOrEmpty(m_Title) Then
        Params(3) = Dac.Parameter("@Title", DBNull.Value)
      Else
        Params(3) = Dac.Parameter("@Title", m_Title)
      End If

      sbSql.Append("[Forename] = @Forename, ")
      If String.IsNullOrEmpty(m_Forename) Then
        Params(4) = Dac.Parameter("@Forename", DBNull.Value)
      Else
        Params(4) = Dac.Parameter("@Forename", m_Forename)
      End If

      sbSql.Append("[Surname] = @Surname, ")
      If String.IsNullOrEmpty(m_Surname) Then
        Params(5) = Dac.Parameter("@Surname", DBNull.Value)
      Else
        Params(5) = Dac.Parameter("@Surname", m_Surname)
      End If

      sbSql.Append("[Name] = @Name, ")
      If String.IsNullOrEmpty(m_Name) Then
        Params(6) = Dac.Parameter("@Name", DBNull.Value)
      Else
        Params(6) = Dac.Parameter("@Name", m_Name)
      End If

      ' Dates follow the same rule as in InsertData: Nothing becomes NULL, and any other value is
      ' sent as c_DateFormat text.
      sbSql.Append("[DateofBirth] = @DOB, ")
      If m_DateOfBirth = Nothing Then
        Params(7) = Dac.Parameter("@DOB", DBNull.Value)
      Else
        Params(7) = Dac.Parameter("@DOB", Format(m_DateOfBirth, c_DateFormat))
      End If

      sbSql.Append("[SAddress1] = @SADR1, ")
      If String.IsNullOrEmpty(m_SAddress1) Then
        Params(8) = Dac.Parameter("@SADR1", DBNull.Value)
      Else
        Params(8) = Dac.Parameter("@SADR1", m_SAddress1)
      End If

      sbSql.Append("[SAddress2] = @SADR2, ")
      If String.IsNullOrEmpty(m_SAddress2) Then
        Params(9) = Dac.Parameter("@SADR2", DBNull.Value)
      Else
        Params(9) = Dac.Parameter("@SADR2", m_SAddress2)
      End If

      sbSql.Append("[SAddress3] = @SADR3, ")
      If String.IsNullOrEmpty(m_SAddress3) Then
        Params(10) = Dac.Parameter("@SADR3", DBNull.Value)
      Else
        Params(10) = Dac.Parameter("@SADR3", m_SAddress3)
      End If

      sbSql.Append("[SAddress4] = @SADR4, ")
      If String.IsNullOrEmpty(m_SAddress4) Then
        Params(11) = Dac.Parameter("@SADR4", DBNull.Value)
      Else
        Params(11) = Dac.Parameter("@SADR4", m_SAddress4)
      End If

      sbSql.Append("[SPostcode] = @SPCode, ")
      If String.IsNullOrEmpty(m_SPostcode) Then
        Params(12) = Dac.Parameter("@SPCode", DBNull.Value)
      Else
        Params(12) = Dac.Parameter("@SPCode", m_SPostcode)
      End If

      sbSql.Append("[SCountry] = @SCountry, ")
      If String.IsNullOrEmpty(m_SCountry) Then
        Params(13) = Dac.Parameter("@SCountry", DBNull.Value)
      Else
        Params(13) = Dac.Parameter("@SCountry", m_SCountry)
      End If

      sbSql.Append("[RAddress1] = @RADR1, ")
      If String.IsNullOrEmpty(m_RAddress1) Then
        Params(14) = Dac.Parameter("@RADR1", DBNull.Value)
      Else
        Params(14) = Dac.Parameter("@RADR1", m_RAddress1)
      End If

      sbSql.Append("[RAddress2] = @RADR2, ")
      If String.IsNullOrEmpty(m_RAddress2) Then
        Params(15) = Dac.Parameter("@RADR2", DBNull.Value)
      Else
        Params(15) = Dac.Parameter("@RADR2", m_RAddress2)
      End If

      sbSql.Append("[RAddress3] = @RADR3, ")
      If String.IsNullOrEmpty(m_RAddress3) Then
        Params(16) = Dac.Parameter("@RADR3", DBNull.Value)
      Else
        Params(16) = Dac.Parameter("@RADR3", m_RAddress3)
      End If

      sbSql.Append("[RAddress4] = @RADR4, ")
      If String.IsNullOrEmpty(m_RAddress4) Then
        Params(17) = Dac.Parameter("@RADR4", DBNull.Value)
      Else
        Params(17) = Dac.Parameter("@RADR4", m_RAddress4)
      End If

      sbSql.Append("[RPostcode] = @RPCode, ")
      If String.IsNullOrEmpty(m_RPostcode) Then
        Params(18) = Dac.Parameter("@RPCode", DBNull.Value)
      Else
        Params(18) = Dac.Parameter("@RPCode", m_RPostcode)
      End If

      sbSql.Append("[RCountry] = @RCountry, ")
      If String.IsNullOrEmpty(m_RCountry) Then
        Params(19) = Dac.Parameter("@RCountry", DBNull.Value)
      Else
        Params(19) = Dac.Parameter("@RCountry", m_RCountry)
      End If

      sbSql.Append("[Nationality] = @Nation, ")
      If String.IsNullOrEmpty(m_Nationality) Then
        Params(20) = Dac.Parameter("@Nation", DBNull.Value)
      Else
        Params(20) = Dac.Parameter("@Nation", m_Nationality)
      End If

      sbSql.Append("[CountryOfResidence] = @COR, ")
      If String.IsNullOrEmpty(m_CountryOfResidence) Then
        Params(21) = Dac.Parameter("@COR", DBNull.Value)
      Else
        Params(21) = Dac.Parameter("@COR", m_CountryOfResidence)
      End If

      sbSql.Append("[Notified] = @Notified, ")
      If m_Notified = Nothing Then
        Params(22) = Dac.Parameter("@Notified", DBNull.Value)
      Else
        Params(22) = Dac.Parameter("@Notified", Format(m_Notified, c_DateFormat))
      End If

      sbSql.Append("[Ceased] = @Ceased, ")
      If m_Ceased = Nothing Then
        Params(23) = Dac.Parameter("@Ceased", DBNull.Value)
      Else
        Params(23) = Dac.Parameter("@Ceased", Format(m_Ceased, c_DateFormat))
      End If

      sbSql.Append("[DateResignedFiled] = @DRF, ")
      If m_DateResignedFiled = Nothing Then
        Params(24) = Dac.Parameter("@DRF", DBNull.Value)
      Else
        Params(24) = Dac.Parameter("@DRF", Format(m_DateResignedFiled, c_DateFormat))
      End If

      sbSql.Append("[LegalForm] = @LF, ")
      If String.IsNullOrEmpty(m_LegalForm) Then
        Params(25) = Dac.Parameter("@LF", DBNull.Value)
      Else
        Params(25) = Dac.Parameter("@LF", m_LegalForm)
      End If

      sbSql.Append("[GovLaw] = @GL, ")
      If String.IsNullOrEmpty(m_GovLaw) Then
        Params(26) = Dac.Parameter("@GL", DBNull.Value)
      Else
        Params(26) = Dac.Parameter("@GL", m_GovLaw)
      End If

      sbSql.Append("[RegisteredNumber] = @RN, ")
      If String.IsNullOrEmpty(m_RegisteredNumber) Then
        Params(27) = Dac.Parameter("@RN", DBNull.Value)
      Else
        Params(27) = Dac.Parameter("@RN", m_RegisteredNumber)
      End If

      sbSql.Append("[PlaceOfReg] = @POR, ")
      If String.IsNullOrEmpty(m_PlaceOfReg) Then
        Params(28) = Dac.Parameter("@POR", DBNull.Value)
      Else
        Params(28) = Dac.Parameter("@POR", m_PlaceOfReg)
      End If

      ' The column is spelled Iscorporation here as in InsertData; the Boolean is never sent as
      ' NULL.
      sbSql.Append("[Iscorporation] = @IC, ")
      Params(29) = Dac.Parameter("@IC", m_IsCorporation)

      sbSql.Append("[Submitted] = @Submitted, ")
      If m_Submitted = Nothing Then
        Params(30) = Dac.Parameter("@Submitted", DBNull.Value)
      Else
        Params(30) = Dac.Parameter("@Submitted", Format(m_Submitted, c_DateFormat))
      End If

      sbSql.Append("[PSCRowType] = @PSCRT, ")
      Params(31) = Dac.Parameter("@PSCRT", m_PSCRowType)

      sbSql.Append("[DateChanged] = @DateCh, ")
      If m_DateChanged = Nothing Then
        Params(32) = Dac.Parameter("@DateCh", DBNull.Value)
      Else
        Params(32) = Dac.Parameter("@DateCh", Format(m_DateChanged, c_DateFormat))
      End If

      sbSql.Append("[StatementType] = @STT, ")
      If String.IsNullOrEmpty(m_StatementType) Then
        Params(33) = Dac.Parameter("@STT", DBNull.Value)
      Else
        Params(33) = Dac.Parameter("@STT", m_StatementType)
      End If

      sbSql.Append("[Statement] = @STM, ")
      If String.IsNullOrEmpty(m_Statement) Then
        Params(34) = Dac.Parameter("@STM", DBNull.Value)
      Else
        Params(34) = Dac.Parameter("@STM", m_Statement)
      End If

      sbSql.Append("[DOBMonth] = @DMON, ")
      Params(35) = Dac.Parameter("@DMON", m_DOBMonth)

      sbSql.Append("[DOBYear] = @DYR, ")
      Params(36) = Dac.Parameter("@DYR", m_DOBYear)

      sbSql.Append("[WithdrawalReason] = @WR, ")
      If String.IsNullOrEmpty(m_WithdrawalReason) Then
        Params(37) = Dac.Parameter("@WR", DBNull.Value)
      Else
        Params(37) = Dac.Parameter("@WR", m_WithdrawalReason)
      End If

      sbSql.Append("[OfficerAddressType] = @OAT, ")
      If String.IsNullOrEmpty(m_OfficerAddressType) Then
        Params(38) = Dac.Parameter("@OAT", DBNull.Value)
      Else
        Params(38) = Dac.Parameter("@OAT", m_OfficerAddressType)
      End If

      sbSql.Append("[Condition1] = @CON1, ")
      Params(39) = Dac.Parameter("@CON1", m_Condition1)

      sbSql.Append("[Condition2] = @CON2, ")
      Params(40) = Dac.Parameter("@CON2", m_Condition2)

      sbSql.Append("[Condition3] = @CON3, ")
      Params(41) = Dac.Parameter("@CON3", m_Condition3)

      sbSql.Append("[Condition4] = @CON4, ")
      Params(42) = Dac.Parameter("@CON4", m_Condition4)

      sbSql.Append("[Condition5] = @CON5, ")
      Params(43) = Dac.Parameter("@CON5", m_Condition5)

      sbSql.Append("[Status] = @STATUS, ")
      Params(44) = Dac.Parameter("@STATUS", m_Status)

      sbSql.Append("[NotificationRow] = @NROW, ")
      Params(45) = Dac.Parameter("@NROW", m_NotificationRow)

      sbSql.Append("[SubmissionID] = @SUBID ")
      If String.IsNullOrEmpty(m_SubmissionID) Then
        Params(46) = Dac.Parameter("@SUBID", DBNull.Value)
      Else
        Params(46) = Dac.Parameter("@SUBID", m_SubmissionID)
      End If

      ' The key column is spelled Refno here and RefNo in Load. The statement relies on the
      ' database accepting both spellings for the same column.
      sbSql.Append("WHERE [Refno] = @Refno")

      ' Slot 47 is the last one in the array, so all 48 parameters are filled before the call.
      Params(47) = Dac.Parameter("@Refno", m_RefNo)

      ' The return value of this call is not read, so success here means only that no exception
      ' was raised, even if no row has this RefNo.
      Dac.ExecNonQueryParam(sbSql.ToString, Params)

      ' Dirty is cleared only after the call returns without throwing; on an exception the catch
      ' below leaves it raised.
      m_Dirty = False
      ReturnValue = True

    Catch ex As Exception
      ' Any exception gives False and leaves all fields, including Dirty, as they were before the
      ' call.
      ReturnValue = False
    End Try

    Return ReturnValue

  End Function

#End Region

#Region " Class Data Handling"

  ''' <summary>
  ''' Runs a query and converts its first row into fields. The ParamArray lets Load pass its
  ''' parameter array as it is. When no row comes back it returns False and touches no field;
  ''' exceptions from the query or from the conversion also give False.
  ''' </summary>
  Private Function GetData(ByVal pSQL As String, ByVal ParamArray Par() As DbParameter) As Boolean

    Dim ReturnValue As Boolean = False

    Try
      ' just get the first (only) row from the DB.
      Dim Row As DataRow = Dac.ExecuteFirstDataRow(pSQL, Par)
      If Row IsNot Nothing Then
        ReturnValue = RowToClass(Row)
      End If

    Catch ex As Exception
      ReturnValue = False
    End Try

    Return ReturnValue

  End Function

  ''' <summary>
  ''' Copies each column that exists in the row's table into its field, passing an empty string, 0,
  ''' False or c_NullDate as the fallback for null values. A column the table lacks leaves its field
  ''' unchanged, so a row from a narrower query keeps the earlier or default values for the missing
  ''' columns. On success it clears Dirty and returns True. An exception partway through returns
  ''' False, but the fields already copied stay copied.
  ''' </summary>
  Private Function RowToClass(ByVal Row As DataRow) As Boolean

    Dim ReturnValue As Boolean = False
    Try
      If Row IsNot Nothing Then

        ' Checking Columns.Contains before each read lets the same method take rows from other
        ' queries that select fewer columns.
        If Row.Table.Columns.Contains("CompanyKey") Then
          m_CompanyKey = GlobalFunctions.NzLong(Row.Item("CompanyKey"), 0)
        End If
        If Row.Table.Columns.Contains("OfficerKey") Then
          m_OfficerKey = GlobalFunctions.NzLong(Row.Item("OfficerKey"), 0)
        End If
        If Row.Table.Columns.Contains("PersonKey") Then
          m_PersonKey = GlobalFunctions.NzLong(Row.Item("PersonKey"), 0)
        End If
        If Row.Table.Columns.Contains("Title") Then
          m_Title = GlobalFunctions.NzString(Row.Item("Title"), "")
        End If
        If Row.Table.Columns.Contains("Forename") Then
          m_Forename = GlobalFunctions.NzString(Row.Item("Forename"), "")
        End If
        If Row.Table.Columns.Contains("Surname") Then
          m_Surname = GlobalFunctions.NzString(Row.Item("Surname"), "")
        End If
        If Row.Table.Columns.Contains("Name") Then
          m_Name = GlobalFunctions.NzString(Row.Item("Name"), "")
        End If
        If Row.Table.Columns.Contains("DateOfBirth") Then
          ' A null or missing date comes back as c_NullDate, the same value that Save turns back
          ' into NULL, so an empty date survives a load-and-save cycle as NULL.
          m_DateOfBirth = GlobalFunctions.NzDate(Row.Item("DateOfBirth"), c_NullDate).Value
        End If
        If Row.Table.Columns.Contains("SAddress1") Then
          m_SAddress1 = GlobalFunctions.NzString(Row.Item("SAddress1"), "")
        End If
        If Row.Table.Columns.Contains("SAddress2") Then
          m_SAddress2 = GlobalFunctions.NzString(Row.Item("SAddress2"), "")
        End If
        If Row.Table.Columns.Contains("SAddress3") Then
          m_SAddress3 = GlobalFunctions.NzString(Row.Item("SAddress3"), "")
        End If
        If Row.Table.Columns.Contains("SAddress4") Then
          m_SAddress4 = GlobalFunctions.NzString(Row.Item("SAddress4"), "")
        End If
        If Row.Table.Columns.Contains("SPostcode") Then
          m_SPostcode = GlobalFunctions.NzString(Row.Item("SPostcode"), "")
        End If
        If Row.Table.Columns.Contains("SCountry") Then
          m_SCountry = GlobalFunctions.NzString(Row.Item("SCountry"), "")
        End If
        If Row.Table.Columns.Contains("RAddress1") Then
          m_RAddress1 = GlobalFunctions.NzString(Row.Item("RAddress1"), "")
        End If
        If Row.Table.Columns.Contains("RAddress2") Then
          m_RAddress2 = GlobalFunctions.NzString(Row.Item("RAddress2"), "")
        End If
        If Row.Table.Columns.Contains("RAddress3") Then
          m_RAddress3 = GlobalFunctions.NzString(Row.Item("RAddress3"), "")
        End If
        If Row.Table.Columns.Contains("RAddress4") Then
          m_RAddress4 = GlobalFunctions.NzString(Row.Item("RAddress4"), "")
        End If
        If Row.Table.Columns.Contains("RPostcode") Then
          m_RPostcode = GlobalFunctions.NzString(Row.Item("RPostcode"), "")
        End If
        If Row.Table.Columns.Contains("RCountry") Then
          m_RCountry = GlobalFunctions.NzString(Row.Item("RCountry"), "")
        End If
        If Row.Table.Columns.Contains("Nationality") Then
          m_Nationality = GlobalFunctions.NzString(Row.Item("Nationality"), "")
        End If
        If Row.Table.Columns.Contains("CountryOfResidence") Then
          m_CountryOfResidence = GlobalFunctions.NzString(Row.Item("CountryOfResidence"), "")
        End If
        If Row.Table.Columns.Contains("Notified") Then
          m_Notified = GlobalFunctions.NzDate(Row.Item("Notified"), c_NullDate).Value
        End If
        If Row.Table.Columns.Contains("Ceased") Then
          m_Ceased = GlobalFunctions.NzDate(Row.Item("Ceased"), c_NullDate).Value
        End If
        If Row.Table.Columns.Contains("DateResignedFiled") Then
          m_DateResignedFiled = GlobalFunctions.NzDate(Row.Item("DateResignedFiled"), c_NullDate).Value
        End If
        If Row.Table.Columns.Contains("LegalForm") Then
          m_LegalForm = GlobalFunctions.NzString(Row.Item("LegalForm"), "")
        End If
        If Row.Table.Columns.Contains("GovLaw") Then
          m_GovLaw = GlobalFunctions.NzString(Row.Item("GovLaw"), "")
        End If
        If Row.Table.Columns.Contains("RegisteredNumber") Then
          m_RegisteredNumber = GlobalFunctions.NzString(Row.Item("RegisteredNumber"), "")
        End If
        If Row.Table.Columns.Contains("PlaceOfReg") Then
          m_PlaceOfReg = GlobalFunctions.NzString(Row.Item("PlaceOfReg"), "")
        End If

        ' The read here uses IsCorporation while the SQL writes Iscorporation. DataTable column
        ' lookup by name is not case-sensitive when only one column matches ignoring case, so both
        ' spellings find the same column.
        If Row.Table.Columns.Contains("IsCorporation") Then
          m_IsCorporation = GlobalFunctions.NzBoolean(Row.Item("IsCorporation"), False)
        End If

        If Row.Table.Columns.Contains("Submitted") Then
          m_Submitted = GlobalFunctions.NzDate(Row.Item("Submitted"), c_NullDate).Value
        End If
        If Row.Table.Columns.Contains("PSCRowType") Then
          ' The stored number is cast straight to the enum, so a number with no matching member
          ' still loads. A null gives 0 cast to the enum.
          m_PSCRowType = CType(GlobalFunctions.NzLong(Row.Item("PSCRowType"), 0), PSCChangeRowType)
        End If
        If Row.Table.Columns.Contains("DateChanged") Then
          m_DateChanged = GlobalFunctions.NzDate(Row.Item("DateChanged"), c_NullDate).Value
        End If
        If Row.Table.Columns.Contains("StatementType") Then
          m_StatementType = GlobalFunctions.NzString(Row.Item("StatementType"), "")
        End If
        If Row.Table.Columns.Contains("Statement") Then
          m_Statement = GlobalFunctions.NzString(Row.Item("Statement"), "")
        End If
        If Row.Table.Columns.Contains("DOBMonth") Then
          m_DOBMonth = GlobalFunctions.NzLong(Row.Item("DOBMonth"), 0)
        End If
        If Row.Table.Columns.Contains("DOBYear") Then
          m_DOBYear = GlobalFunctions.NzLong(Row.Item("DOBYear"), 0)
        End If
        If Row.Table.Columns.Contains("WithdrawalReason") Then
          m_WithdrawalReason = GlobalFunctions.NzString(Row.Item("WithdrawalReason"), "")
        End If
        If Row.Table.Columns.Contains("OfficerAddressType") Then
          m_OfficerAddressType = GlobalFunctions.NzString(Row.Item("OfficerAddressType"), "")
        End If
        If Row.Table.Columns.Contains("Condition1") Then
          m_Condition1 = GlobalFunctions.NzLong(Row.Item("Condition1"), 0)
        End If
        If Row.Table.Columns.Contains("Condition2") Then
          m_Condition2 = GlobalFunctions.NzLong(Row.Item("Condition2"), 0)
        End If
        If Row.Table.Columns.Contains("Condition3") Then
          m_Condition3 = GlobalFunctions.NzLong(Row.Item("Condition3"), 0)
        End If
        If Row.Table.Columns.Contains("Condition4") Then
          m_Condition4 = GlobalFunctions.NzLong(Row.Item("Condition4"), 0)
        End If
        If Row.Table.Columns.Contains("Condition5") Then
          m_Condition5 = GlobalFunctions.NzLong(Row.Item("Condition5"), 0)
        End If
        If Row.Table.Columns.Contains("Status") Then
          m_Status = GlobalFunctions.NzLong(Row.Item("Status"), 0)
        End If
        If Row.Table.Columns.Contains("NotificationRow") Then
          m_NotificationRow = GlobalFunctions.NzBoolean(Row.Item("NotificationRow"), False)
        End If
        If Row.Table.Columns.Contains("SubmissionID") Then
          m_SubmissionID = GlobalFunctions.NzString(Row.Item("SubmissionID"), "")
        End If

        ' Rows without this column always end as non-log rows, even if the object was a log row
        ' before this call.
        If Row.Table.Columns.Contains("IsLogRow") Then
          m_IsLogRow = GlobalFunctions.NzBoolean(Row.Item("IsLogRow"), False)
        Else
          m_IsLogRow = False
        End If
        ' RefNo is taken only from log rows. For example, a row with RefNo 57 but no IsLogRow
        ' column leaves m_RefNo as it was (0 on a new object), so Save would insert rather than
        ' update row 57.
        If m_IsLogRow Then
          ' the properties of RefNo depend upon the type of row found in the DB.
          If Row.Table.Columns.Contains("RefNo") Then m_RefNo = GlobalFunctions.NzLong(Row.Item("RefNo"), 0)
        End If

        ' The fields now mirror the row, so any changes made before this load no longer count as
        ' pending.
        m_Dirty = False

        ReturnValue = True
      End If

    Catch ex As Exception
      ReturnValue = False
    End Try

    Return ReturnValue

  End Function

#End Region

  ''' <summary>
  ''' Returns the refno of one PSC_ChangeLog row for this company with PSCRowType 2 and PersonKey 0,
  ''' or 0 when there is none, because Integer defaults to 0. Without an ORDER BY, the database
  ''' decides which matching row TOP 1 returns. The company id is inserted into the SQL as integer
  ''' text rather than as a parameter.
  ''' </summary>
  Public Function GetUnidentifiedRefNoFromPSCChangeLog(ByVal companyid As Integer) As Integer

    Dim SQL As String
    SQL = "SELECT " &
          "TOP 1 refno " &
          "FROM PSC_ChangeLog " &
          "WHERE companykey = " & companyid.ToString & " " &
          "AND PSCRowType = 2 " &
          "AND PersonKey = 0"

    Dim dt As DataTable
    Dim intRefNo As Integer

    Try
      dt = Dac.ExecDataReader(SQL, False)

      ' Only the first row is read; with TOP 1 there is at most one.
      If dt.Rows.Count > 0 Then
        ' The refno is converted to Integer, so a value outside Integer range makes CType throw,
        ' and the catch rethrows that exception to the caller.
        intRefNo = CType(dt.Rows(0).Item("refno"), Integer)
      End If

    Catch ex As Exception
      ' Errors are not turned into a return value here; they reach the caller, unlike the Boolean
      ' results of the load and save methods.
      Throw ex
    End Try

    Return intRefNo

  End Function

  ''' <summary>
  ''' Same filter as GetUnidentifiedRefNoFromPSCChangeLog, but ORDER BY refno DESC makes TOP 1 the
  ''' matching row with the highest refno, or 0 when there is no match.
  ''' </summary>
  Public Function GetLastUnidentifiedRefNoFromPSCChangeLog(ByVal companyid As Integer) As Integer

    Dim SQL As String
    SQL = "SELECT " &
          "TOP 1 refno " &
          "FROM PSC_ChangeLog " &
          "WHERE companykey = " & companyid.ToString & " " &
          "AND PSCRowType = 2 " &
          "AND PersonKey = 0 " &
          "ORDER BY refno DESC"

    Dim dt As DataTable
    Dim intRefNo As Integer

    Try
      dt = Dac.ExecDataReader(SQL, False)

      ' No match leaves intRefNo at its default of 0, which is also the value Load refuses to
      ' query.
      If dt.Rows.Count > 0 Then
        intRefNo = CType(dt.Rows(0).Item("refno"), Integer)
      End If

    Catch ex As Exception
      Throw ex
    End Try

    Return intRefNo

  End Function

  ''' <summary>
  ''' Deletes whatever PSC_ChangeLog row has this refno. No PSCRowType or PersonKey test is applied
  ''' here, so the caller decides which row qualifies, for example from the two lookup functions
  ''' above.
  ''' </summary>
  Public Sub DeleteUnidentifiedFromChangeLog(ByVal PSCchangeID As Integer)

    Dim SQL As String
    SQL = "DELETE FROM PSC_ChangeLog " &
          "WHERE refno = " & PSCchangeID.ToString

    Try
      ' Errors from the delete are rethrown to the caller; nothing is returned, so the caller
      ' cannot tell whether a row was actually removed.
      Dac.ExecNonQuery(SQL)
    Catch ex As Exception
      Throw ex
    End Try

  End Sub

  ''' <summary>
  ''' Stores csref in PSC_ChangeLog_Statement_Key of the PSC_QuantificationStatementLog row whose
  ''' refno is qsref, linking that log row to a change-log row. Both numbers are inserted into the
  ''' SQL as integer text.
  ''' </summary>
  Public Sub UpdatePSCQSLogWithChangeLogID(ByVal qsref As Integer, ByVal csref As Integer)

    Dim SQL As String
    SQL = "UPDATE PSC_QuantificationStatementLog " &
          "SET PSC_ChangeLog_Statement_Key = " & csref.ToString &
          " WHERE refno = " & qsref.ToString

    Try
      Dac.ExecNonQuery(SQL)
    Catch ex As Exception
      ' A bare Throw passes the original exception on with its stack trace.
      Throw
    End Try

  End Sub

  ''' <summary>
  ''' True when the change-log row with this refno has a non-null, non-empty submissionid. A missing
  ''' row, a null value or an empty string all give False.
  ''' </summary>
  Public Function IsPSCLogSubmittedID(ByVal lLog As Integer) As Boolean

    Dim SQL As String
    SQL = "SELECT " &
          "submissionid " &
          "FROM PSC_ChangeLog " &
          "WHERE refno = " & lLog.ToString

    Dim dt As DataTable
    Dim blnSubmitted As Boolean

    Try
      dt = Dac.ExecDataReader(SQL, False)

      If (Not dt Is Nothing) Then

        If dt.Rows.Count > 0 Then

          ' IIf turns a DB null into "" so that the string comparison works. For example, a null
          ' submissionid gives "" and False, while any stored text gives True.
          If CType(IIf(IsDBNull(dt.Rows(0).Item("submissionid")), "", dt.Rows(0).Item("submissionid")), String) <> "" Then
            blnSubmitted = True
          End If

        End If

      End If

    Catch ex As Exception
      Throw ex
    End Try

    Return blnSubmitted

  End Function

  ''' <summary>
  ''' True when the change-log row with this refno has any non-null submitted value. A missing row
  ''' or a null gives False.
  ''' </summary>
  Public Function IsPSCLogSubmittedDate(ByVal lLog As Integer) As Boolean

    Dim SQL As String
    SQL = "SELECT " &
          "submitted " &
          "FROM PSC_ChangeLog " &
          "WHERE refno = " & lLog.ToString

    Dim dt As DataTable
    Dim blnSubmitted As Boolean

    Try
      dt = Dac.ExecDataReader(SQL, False)

      If (Not dt Is Nothing) Then

        If dt.Rows.Count > 0 Then

          ' A non-null date converts to non-empty text, so this test reduces to whether submitted
          ' is null. For example, a null gives "", so the result stays False.
          If CType(IIf(IsDBNull(dt.Rows(0).Item("submitted")), "", dt.Rows(0).Item("submitted")), String) <> "" Then
            blnSubmitted = True
          End If

        End If

      End If

    Catch ex As Exception
      Throw ex
    End Try

    Return blnSubmitted

  End Function

  ''' <summary>
  ''' Runs the same query and test as IsPSCLogSubmittedDate, so for the same refno both functions
  ''' return the same result: True exactly when that row's submitted column is not null.
  ''' </summary>
  Public Function IsPSCWithdrawlAccepted(ByVal lwithdrawlref As Integer) As Boolean

    Dim SQL As String
    SQL = "SELECT " &
          "submitted " &
          "FROM PSC_ChangeLog " &
          "WHERE refno = " & lwithdrawlref.ToString

    Dim dt As DataTable
    Dim blnSubmitted As Boolean

    Try
      dt = Dac.ExecDataReader(SQL, False)

      If (Not dt Is Nothing) Then

        If dt.Rows.Count > 0 Then

          ' As in IsPSCLogSubmittedDate, a null becomes "" and any stored date becomes non-empty
          ' text, which sets the result to True.
          If CType(IIf(IsDBNull(dt.Rows(0).Item("submitted")), "", dt.Rows(0).Item("submitted")), String) <> "" Then
            blnSubmitted = True
          End If

        End If

      End If

    Catch ex As Exception
      Throw ex
    End Try

    Return blnSubmitted

  End Function

End Class
