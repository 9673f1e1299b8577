' Holds one client record from the OpenspaceClientDetail table and moves it between the database
' and the object. Data comes in through Load, which runs a parameterised query and passes the
' first row to RowToClass, or through a constructor that hands RowToClass a row directly. Save
' then writes the record back, inserting it when RefNo is 0 and updating it otherwise. Two further
' methods copy the identifiers onto matching Clientstore rows and record a product GUID in
' OpenspaceOtherClient. The KOSDebugActive setting is read afresh in Load, RowToClass, InsertData
' and UpdateDate to decide whether the Active column is filtered on, read and written, so if it is
' switched on between a load and a save, Active is written from its default of False rather than
' from the row.
Imports QuasaZa.QuasaZaUserAccounts
Imports System.Text
Imports DAC_DAL.Dac
Imports ClientManager_BLL.GlobalFunctions


''' <summary>
''' Each property matches the column of the same name in OpenspaceClientDetail, except
''' ActiveOnOpenSpace, which maps to the Active column, and ProductID and ExistsInClientStore, which
''' no shown query reads or writes.
''' </summary>
Public Class clsClientDetail

#Region "Property Variables"

    ''' <summary>
    ''' A value of 0 marks a record that has not been inserted yet, and Save uses this to choose
    ''' between InsertData and UpdateDate.
    ''' </summary>
    Private _RefNo As Long
    Private _ClientID As String
    Private _Forename As String
    Private _Surname As String
    Private _Name As String
    Private _Email As String
    Private _OpenspaceUsername As String
    Private _BRAROZOVisibleID As String
    Private _BRAROZOInternalID As String
    Private _BRAROZOClientType As String
    Private _ClientCompanyGUID As String
    Private _ClientConsentGiven As Boolean
    ''' <summary>
    ''' Set only from the constructor and Load arguments; RowToClass and the save methods neither
    ''' read nor write it.
    ''' </summary>
    Private _ProductID As Long
    Private _ExistsInClientStore As Boolean
    Private _Status As String
    ''' <summary>
    ''' Loaded from and saved to the Active column only while KOSDebugActive is on; otherwise it
    ''' keeps whatever value it already had.
    ''' </summary>
    Private _ActiveOnOpenSpace As Boolean
    Private m_RepID As String


#End Region

#Region "Properties"

    Public Property RefNo() As Long
        Get
            Return (_RefNo)
        End Get
        Set(ByVal Value As Long)
            _RefNo = Value
        End Set
    End Property

    Public Property ClientID() As String
        Get
            Return (_ClientID)
        End Get
        Set(ByVal Value As String)
            _ClientID = Value
        End Set
    End Property

    Public Property Forename() As String
        Get
            Return (_Forename)
        End Get
        Set(ByVal Value As String)
            _Forename = Value
        End Set
    End Property

    Public Property Surname() As String
        Get
            Return (_Surname)
        End Get
        Set(ByVal Value As String)
            _Surname = Value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return (_Name)
        End Get
        Set(ByVal Value As String)
            _Name = Value
        End Set
    End Property

    Public Property Email() As String
        Get
            Return (_Email)
        End Get
        Set(ByVal Value As String)
            _Email = Value
        End Set
    End Property

    Public Property OpenspaceUsername() As String
        Get
            Return (_OpenspaceUsername)
        End Get
        Set(ByVal Value As String)
            _OpenspaceUsername = Value
        End Set
    End Property

    Public Property BRAROZOVisibleID() As String
        Get
            Return (_BRAROZOVisibleID)
        End Get
        Set(ByVal Value As String)
            _BRAROZOVisibleID = Value
        End Set
    End Property

    Public Property BRAROZOInternalID() As String
        Get
            Return (_BRAROZOInternalID)
        End Get
        Set(ByVal Value As String)
            _BRAROZOInternalID = Value
        End Set
    End Property

    Public Property BRAROZOClientType() As String
        Get
            Return (_BRAROZOClientType)
        End Get
        Set(ByVal Value As String)
            _BRAROZOClientType = Value
        End Set
    End Property

    Public Property ClientCompanyGUID() As String
        Get
            Return (_ClientCompanyGUID)
        End Get
        Set(ByVal Value As String)
            _ClientCompanyGUID = Value
        End Set
    End Property

    Public Property ClientConsentGiven() As Boolean
        Get
            Return (_ClientConsentGiven)
        End Get
        Set(ByVal Value As Boolean)
            _ClientConsentGiven = Value
        End Set
    End Property


    Public Property ProductID() As Long
        Get
            Return (_ProductID)
        End Get
        Set(ByVal Value As Long)
            _ProductID = Value
        End Set
    End Property

    Public Property ExistsInClientStore() As Boolean
        Get
            Return _ExistsInClientStore
        End Get
        Set(ByVal value As Boolean)
            _ExistsInClientStore = value
        End Set
    End Property

    Public Property Status() As String
        Get
            Return (_Status)
        End Get
        Set(ByVal Value As String)
            _Status = Value
        End Set
    End Property

    Public Property ActiveOnOpenSpace() As Boolean
        Get
            Return _ActiveOnOpenSpace
        End Get
        Set(ByVal value As Boolean)
            _ActiveOnOpenSpace = value
        End Set
    End Property

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Gives every property a known value so that no field is Nothing when an object is saved
    ''' before anything has been loaded into it.
    ''' </summary>
    Public Sub New()
        RefNo = 0
        ClientID = String.Empty
        Forename = String.Empty
        Surname = String.Empty
        Name = String.Empty
        Email = String.Empty
        OpenspaceUsername = String.Empty
        BRAROZOVisibleID = String.Empty
        ' The two BRAROZO internal fields default to "0" rather than empty, which matches the
        ' fallback RowToClass uses for null.
        BRAROZOInternalID = "0"
        BRAROZOClientType = "0"
        ClientCompanyGUID = String.Empty
        ClientConsentGiven = False
        ProductID = 0
        ExistsInClientStore = False
        Status = String.Empty
        ActiveOnOpenSpace = False
    End Sub

    ''' <summary>
    ''' Runs the default constructor first so any field that Load does not fill keeps its default.
    ''' Load catches and logs its own errors, so a missing or failed record gives an object holding
    ''' defaults and the given ProductID rather than an exception; the catch here only rethrows.
    ''' </summary>
    Public Sub New(ByVal pClientCompanyGUID As String, ByVal pProductID As Long)

        Me.New()

        Try
            _ProductID = pProductID

            Load(pClientCompanyGUID, _ProductID)
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Fills the object from a row the caller has already fetched. The row must carry every column
    ''' RowToClass checks, or the object is left partly filled and the fault is logged.
    ''' </summary>
    Public Sub New(ByVal pRow As DataRow, ByVal pProductID As Long)

        Me.New()

        Try
            _ProductID = pProductID

            RowToClass(pRow)
        Catch ex As Exception
            Throw
        End Try
    End Sub

#End Region

#Region "DB Create/Load/Update"

    ''' <summary>
    ''' Returns True only when a row was found and every required column was present in it. The GUID
    ''' goes in as a parameter rather than being joined into the SQL text.
    ''' </summary>
    Public Function Load(ByVal pClientCompanyGUID As String, ByVal pProductID As Long) As Boolean

        Dim RC As Boolean = False
        Dim SQL As String
        ' With KOSDebugActive on, only rows whose Active column is non-zero match, so an inactive
        ' client loads as not found. With the default "0", any row for the GUID matches.
        If GetSetting("CM+", "Controls", "KOSDebugActive", "0") Then
            SQL = "SELECT * FROM OpenspaceClientDetail WHERE ClientCompanyGUID = @GUID" & _
                  " AND Active <> 0"
        Else
            SQL = "SELECT * FROM OpenspaceClientDetail WHERE ClientCompanyGUID = @GUID"
        End If

        Dim Params(0) As Common.DbParameter

        Try
            ' Assigned before the query runs, so ProductID is set even when no row is found.
            _ProductID = pProductID
            Params(0) = Parameter("@GUID", pClientCompanyGUID)

            RC = GetData(SQL, Params)
        Catch ex As Exception
            RC = False
            ' The error is logged under code 301 and returned as False, so the caller sees no
            ' exception.
            clsFaultAndExceptionManager.ExceptionHandler(ex, 301, False)
        End Try

        Return RC

    End Function

    ''' <summary>
    ''' Only the first row of the result is mapped. If several rows share the GUID, which one is
    ''' used depends on the order the database returns them in, since the query has no ORDER BY.
    ''' </summary>
    Private Function GetData(ByVal SQL As String, ByVal ParamArray Params() As Common.DbParameter) As Boolean

        Dim RC As Boolean = False
        Dim T As DataTable
        Dim R As DataRow

        Try
            T = ExecuteDataTable(SQL, Params)
            If T IsNot Nothing Then
                ' An empty result table gives a False return, and the fields keep their earlier
                ' values.
                R = T.AsEnumerable()(0)
                If R IsNot Nothing Then
                    RC = RowToClass(R)
                End If
            End If
        Catch ex As Exception
            RC = False
            clsFaultAndExceptionManager.ExceptionHandler(ex, 303, False)
        End Try

        Return RC

    End Function

    ''' <summary>
    ''' Each listed column is required. A missing column throws MissingFieldException, which is
    ''' caught below, logged under code 304 and returned as False. Fields copied before the missing
    ''' column keep their new values. Database nulls fall back through the Nz helpers to an empty
    ''' string, "0", 0 or False. A Nothing row returns False without logging anything.
    ''' </summary>
    Public Function RowToClass(ByVal R As DataRow) As Boolean

        Dim RC As Boolean = False

        Try
            If R IsNot Nothing Then
                'RefNo is the primary key on the table 
                If R.Table.Columns.Contains("RefNo") Then
                    _RefNo = NzLong(R("RefNo"), 0)
                Else
                    Throw New MissingFieldException("clsClientDetail", "RefNo")
                End If

                If R.Table.Columns.Contains("ClientID") Then
                    _ClientID = NzString(R("ClientID"), "")
                Else
                    Throw New MissingFieldException("clsClientDetail", "ClientID")
                End If

                If R.Table.Columns.Contains("Forename") Then
                    _Forename = NzString(R("Forename"), "")
                Else
                    Throw New MissingFieldException("clsClientDetail", "Forename")
                End If

                If R.Table.Columns.Contains("Surname") Then
                    _Surname = NzString(R("Surname"), "")
                Else
                    Throw New MissingFieldException("clsClientDetail", "Surname")
                End If

                If R.Table.Columns.Contains("Name") Then
                    _Name = NzString(R("Name"), "")
                Else
                    Throw New MissingFieldException("clsClientDetail", "Name")
                End If

                If R.Table.Columns.Contains("Email") Then
                    _Email = NzString(R("Email"), "")
                Else
                    Throw New MissingFieldException("clsClientDetail", "Email")
                End If

                If R.Table.Columns.Contains("OpenspaceUsername") Then
                    _OpenspaceUsername = NzString(R("OpenspaceUsername"), "")
                Else
                    Throw New MissingFieldException("clsClientDetail", "OpenspaceUsername")
                End If

                If R.Table.Columns.Contains("BRAROZOVisibleID") Then
                    _BRAROZOVisibleID = NzString(R("BRAROZOVisibleID"), "")
                Else
                    Throw New MissingFieldException("clsClientDetail", "BRAROZOVisibleID")
                End If

                If R.Table.Columns.Contains("BRAROZOInternalID") Then
                    _BRAROZOInternalID = NzString(R("BRAROZOInternalID"), "0")
                Else
                    Throw New MissingFieldException("clsClientDetail", "BRAROZOInternalID")
                End If

                If R.Table.Columns.Contains("BRAROZOClientType") Then
                    _BRAROZOClientType = NzString(R("BRAROZOClientType"), "0")
                Else
                    Throw New MissingFieldException("clsClientDetail", "BRAROZOClientType")
                End If

                If R.Table.Columns.Contains("ClientCompanyGUID") Then
                    _ClientCompanyGUID = NzString(R("ClientCompanyGUID"), "")
                Else
                    Throw New MissingFieldException("clsClientDetail", "ClientCompanyGUID")
                End If

                If R.Table.Columns.Contains("ClientConsentGiven") Then
                    _ClientConsentGiven = NzBoolean(R("ClientConsentGiven"), False)
                Else
                    Throw New MissingFieldException("clsClientDetail", "ClientConsentGiven")
                End If

                If R.Table.Columns.Contains("Status") Then
                    _Status = NzString(R("Status"), "")
                Else
                    Throw New MissingFieldException("clsClientDetail", "Status")
                End If

                'Increase performance by only referring to fields in ClientDetail lookup table when launching in Debug
                If GetSetting("CM+", "Controls", "KOSDebugActive", "0") Then
                    ' While the flag is on, Active becomes a required column too, so a row from a
                    ' query that does not select it fails the whole mapping.
                    If R.Table.Columns.Contains("Active") Then
                        _ActiveOnOpenSpace = NzBoolean(R("Active"), False)
                    Else
                        Throw New MissingFieldException("clsClientDetail", "Active")
                    End If
                End If

                ' Reached only after every required column has been copied.
                RC = True
            End If
        Catch ex As Exception
            RC = False
            clsFaultAndExceptionManager.ExceptionHandler(ex, 304, False)
        End Try

        Return RC

    End Function

    ''' <summary>
    ''' An object from the default constructor has RefNo 0 and is inserted, while a loaded row with
    ''' RefNo 12 is updated through WHERE RefNo = 12. A successful insert stores the returned value
    ''' in RefNo, so a second Save updates rather than inserting again.
    ''' </summary>
    Public Function Save() As Boolean

        Dim RC As Boolean = False

        If _RefNo = 0 Then
            RC = InsertData()
        Else
            RC = UpdateDate()
        End If

        Return RC

    End Function

    Private Function InsertData() As Boolean

        Dim RC As Boolean = False
        Dim SB As New StringBuilder
        Dim SBV As New StringBuilder
        Dim TempID As Long = 0
        ' The setting's text is converted to Boolean implicitly, and the default "0" gives False.
        Dim lactiveExists As Boolean = GetSetting("CM+", "Controls", "KOSDebugActive", "0")
        Dim Params() As Common.DbParameter

        'Increase performance by only referring to fields in ClientDetail lookup table when launching in Debug
        If lactiveExists Then
            ' ReDim sets the upper bound: indices 0 to 12 hold the eleven fixed columns plus
            ' ClientConsentGiven and Active, and without Active the indices run 0 to 11.
            ReDim Params(12)
        Else
            ReDim Params(11)
        End If

        Try
            ' Column names go into SB and matching placeholders into SBV in the same order, and
            ' SBV is appended at the end, so each column lines up with its value. RefNo is not in
            ' the column list.
            SB.Append("INSERT INTO OpenspaceClientDetail (")
            SBV.Append(" VALUES (")

            SB.Append("ClientID, ")
            SBV.Append("@CID, ")
            Params(0) = Parameter("@CID", _ClientID)

            SB.Append("Forename, ")
            SBV.Append("@FNAME, ")
            Params(1) = Parameter("@FNAME", _Forename)

            SB.Append("Surname, ")
            SBV.Append("@SNAME, ")
            Params(2) = Parameter("@SNAME", _Surname)

            SB.Append("Name, ")
            SBV.Append("@Name, ")
            Params(3) = Parameter("@Name", _Name)

            SB.Append("Email, ")
            SBV.Append("@Email, ")
            Params(4) = Parameter("@Email", _Email)

            SB.Append("OpenspaceUsername, ")
            SBV.Append("@OSUN, ")
            Params(5) = Parameter("@OSUN", _OpenspaceUsername)

            SB.Append("BRAROZOVisibleID, ")
            SBV.Append("@IVID, ")
            Params(6) = Parameter("@IVID", _BRAROZOVisibleID)

            SB.Append("BRAROZOInternalID, ")
            SBV.Append("@IIID, ")
            Params(7) = Parameter("@IIID", _BRAROZOInternalID)

            SB.Append("BRAROZOClientType, ")
            SBV.Append("@ICT, ")
            Params(8) = Parameter("@ICT", _BRAROZOClientType)

            SB.Append("ClientCompanyGUID, ")
            SBV.Append("@CGUID, ")
            Params(9) = Parameter("@CGUID", _ClientCompanyGUID)

            SB.Append("Status, ")
            SBV.Append("@ST, ")
            Params(10) = Parameter("@ST", _Status)

            ' The closing parenthesis follows whichever column comes last: Active when the flag is
            ' on, ClientConsentGiven otherwise.
            If lactiveExists Then
                SB.Append("ClientConsentGiven, ")
                SBV.Append("@CCG, ")
                Params(11) = Parameter("@CCG", _ClientConsentGiven)

                SB.Append("Active) ")
                SBV.Append("@ACT) ")
                Params(12) = Parameter("@ACT", _ActiveOnOpenSpace)
            Else
                SB.Append("ClientConsentGiven) ")
                SBV.Append("@CCG) ")
                Params(11) = Parameter("@CCG", _ClientConsentGiven)
            End If
            SB.Append(SBV.ToString)

            ' The value ExecNonQueryParam returns is taken as the new RefNo. A zero leaves RefNo
            ' at 0 and returns False, so a later Save would attempt another insert.
            TempID = ExecNonQueryParam(SB.ToString, Params)
            If TempID <> 0 Then
                _RefNo = TempID
                RC = True
            End If
        Catch ex As Exception
            RC = False
            clsFaultAndExceptionManager.ExceptionHandler(ex, 1201, False)
        End Try

        Return RC

    End Function

    Private Function UpdateDate() As Boolean

        Dim RC As Boolean = False
        Dim SB As New StringBuilder
        Dim lColExists As Boolean = GetSetting("CM+", "Controls", "KOSDebugActive", "0")
        Dim Params() As Common.DbParameter

        'Increase performance by only referring to fields in ClientDetail lookup table when launching in Debug
        If lColExists Then
            ' Indices 0 to 13 cover twelve SET columns, the thirteenth SET column Active, and the
            ' RefNo key. Without Active they run 0 to 12.
            ReDim Params(13)
        Else
            ReDim Params(12)
        End If

        Try
            SB.Append("UPDATE OpenspaceClientDetail SET ")

            SB.Append("ClientID = @CID, ")
            Params(0) = Parameter("@CID", _ClientID)
            SB.Append("Forename = @FNAME, ")
            Params(1) = Parameter("@FNAME", _Forename)
            SB.Append("Surname = @SNAME, ")
            Params(2) = Parameter("@SNAME", _Surname)
            SB.Append("Name = @Name, ")
            Params(3) = Parameter("@Name", _Name)
            SB.Append("Email = @Email, ")
            Params(4) = Parameter("@Email", _Email)
            SB.Append("OpenspaceUsername = @OSUN, ")
            Params(5) = Parameter("@OSUN", _OpenspaceUsername)
            SB.Append("BRAROZOVisibleID = @IVID, ")
            Params(6) = Parameter("@IVID", _BRAROZOVisibleID)
            SB.Append("BRAROZOInternalID = @IIID, ")
            Params(7) = Parameter("@IIID", _BRAROZOInternalID)
            SB.Append("BRAROZOClientType = @ICT, ")
            Params(8) = Parameter("@ICT", _BRAROZOClientType)
            SB.Append("ClientCompanyGUID = @CGUID, ")
            Params(9) = Parameter("@CGUID", _ClientCompanyGUID)
            SB.Append("ClientConsentGiven = @CCG, ")
            Params(10) = Parameter("@CCG", _ClientConsentGiven)
            ' Status sits inside the branch because whether it is followed by a comma depends on
            ' whether Active comes after it. The RefNo key takes the last index in both branches.
            If lColExists Then
                SB.Append("Status = @ST, ")
                Params(11) = Parameter("@ST", _Status)
                SB.Append("Active = @ACT ")
                Params(12) = Parameter("@ACT", _ActiveOnOpenSpace)
                SB.Append("WHERE RefNo = @RefNo")
                Params(13) = Parameter("@RefNo", _RefNo)
            Else
                SB.Append("Status = @ST ")
                Params(11) = Parameter("@ST", _Status)
                SB.Append("WHERE RefNo = @RefNo")
                Params(12) = Parameter("@RefNo", _RefNo)
            End If

            ' The return value is ignored, so RC is True whenever no exception occurs, even if no
            ' row had this RefNo.
            ExecNonQueryParam(SB.ToString, Params)
            RC = True
        Catch ex As Exception
            RC = False
            clsFaultAndExceptionManager.ExceptionHandler(ex, 1203, False)
        End Try

        Return RC

    End Function


    ''' <summary>
    ''' Copies the OpenSpace username, the three BRAROZO values, ClientCompanyGUID and the consent
    ''' flag onto every Clientstore row where pRepID matches RepID or any of the seven GUID columns,
    ''' so one call can change several rows. Returns True when the statement runs without error,
    ''' whatever the number of rows changed.
    ''' </summary>
    Public Function SaveBRAROZODetailToClientStore(ByVal pRepID As String) As Boolean

        Dim RC As Boolean = False
        Dim SB As New StringBuilder
        ' Fourteen slots: six SET values at indices 0 to 5 and eight key parameters at indices 6
        ' to 13.
        Dim Params(13) As Common.DbParameter

        Try
            SB.Append("UPDATE Clientstore SET OpenspaceUsername  = @OUN, BRAROZOVisibleID = @IVID, BRAROZOInternalID = @IIID, ")
            SB.Append("BRAROZOClientType = @ICT, ClientCompanyGUID = @CCGUID, ClientConsentGiven = @CCG ")
            SB.Append("WHERE RepID = @RepID0 OR GUIDTAX = @RepID1 OR GUIDP11D = @RepID2 ")
            SB.Append("OR GUIDCT = @RepID3 OR GUIDAP = @RepID4 OR GUIDPAY = @RepID5 OR GUIDTRUSTS = @RepID6 OR GUIDAccountsPlus = @RepID7")

            Params(0) = Parameter("@OUN", _OpenspaceUsername)
            Params(1) = Parameter("@IVID", _BRAROZOVisibleID)
            Params(2) = Parameter("@IIID", _BRAROZOInternalID)
            Params(3) = Parameter("@ICT", _BRAROZOClientType)
            Params(4) = Parameter("@CCGUID", _ClientCompanyGUID)
            Params(5) = Parameter("@CCG", _ClientConsentGiven)

            ' Each of the eight WHERE comparisons gets its own named parameter carrying the same
            ' pRepID. For lParamCntr = 3 the parameter is @RepID3 at index 9, which is compared
            ' with GUIDCT.
            For lParamCntr As Long = 0 To 7
                Params(lParamCntr + 6) = Parameter("@RepID" & lParamCntr.ToString, pRepID)
            Next

            ExecNonQueryParam(SB.ToString, Params)
            RC = True
        Catch ex As Exception
            RC = False
            clsFaultAndExceptionManager.ExceptionHandler(ex, 305, False)
        End Try

        Return RC

    End Function

    ''' <summary>
    ''' This method is used to save the GUID in the OpenspaceOtherClient table.
    ''' </summary>
    ''' <returns>Boolean stating if the save process was successful or not.</returns>
    Public Function SaveBRAROZODetailsToOtherClientDetails(ByVal pRepID As String) As Boolean

        ' Starts as False by VB default. It becomes True when a row for the product GUID already
        ' exists, when pRepID is empty, or when the insert returns a non-zero value.
        Dim lReturn As Boolean
        Dim lSB As New StringBuilder
        Dim lSBV As New StringBuilder
        Dim lRow As DataRow
        Dim lParams(1) As Common.DbParameter
        Dim lParamsSel(0) As Common.DbParameter
        Dim lRefNo As Long = 0

        Try
            'Check if there is any OpenspaceOtherClient for the product GUID
            lSB.Append("SELECT RefNo FROM OpenspaceOtherClient WHERE ProductGUID = @ProdID")
            lParamsSel(0) = Parameter("@ProdID", pRepID)
            ' Only RefNo of the first matching row is read, and any non-zero value counts as
            ' already present.
            lRow = ExecuteFirstDataRow(lSB.ToString, lParamsSel)
            If Not lRow Is Nothing Then
                lRefNo = ClientManager_BLL.GlobalFunctions.NzLong(lRow("Refno"), 0)
            End If

            'Insert the OpenspaceOtherClient with the product GUID if not exists.
            If lRefNo = 0 And pRepID <> "" Then
                ' The SELECT text is cleared so the INSERT can be built in the same builder, and
                ' lSBV has not been used before, so it holds only the VALUES list.
                lSB.Clear()
                lSB.Append("INSERT INTO OpenspaceOtherClient (")
                lSBV.Append(" VALUES(")

                lSB.Append("ProductGUID, ")
                lSBV.Append("@ProdID, ")
                lParams(0) = Parameter("@ProdID", pRepID)

                lSB.Append("ClientCompanyGUID) ")
                lSBV.Append("@CCG)")
                lParams(1) = Parameter("@CCG", _ClientCompanyGUID)

                lSB.Append(lSBV.ToString)

                ' As in InsertData, a non-zero return counts as success, but here the value is not
                ' stored on the object.
                lRefNo = ExecNonQueryParam(lSB.ToString, lParams)
                If lRefNo <> 0 Then
                    lReturn = True
                End If
            Else
                lReturn = True
            End If
        Catch ex As Exception
            lReturn = False
            ' Faults here go to a different handler from the one the other methods use, under code
            ' 307.
            ClientManager_BLL.clsExceptionHandler.HandleException(ex, 307)
        End Try

        Return lReturn

    End Function


#End Region


End Class
