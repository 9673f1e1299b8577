' Holds one client's VAT product record, loads that client's details from the client store, and
' writes a new record to the VAT database. GetCMData copies one client row into the m_Company,
' m_Person(0) and m_Address slots. InsertData can call GetCMData first, then inserts a PERSONS row
' from those slots. When that insert returns a new identity, InsertData adds a second row for the
' assessment form, keyed on that identity. The editable properties mark the record dirty only when
' a value actually changes outside loading, and Assessment must be set to a known form before
' InsertData writes anything.
Option Strict Off
Imports ClientManager_BLL.clsClientM
Imports ClientManager_BLL.GlobalFunctionsClientM
Imports System.Text


''' <summary>
''' Class for the VAT product 
''' </summary>
''' <remarks></remarks>
Partial Public Class clsProgramVAT
    Inherits absProgram
    Implements iImportable

    ''' <summary>
    ''' Declared to satisfy iImportable, but no method shown here raises it.
    ''' </summary>
    Public Event ReportStatus As iImportable.ReportStatusEventHandler Implements iImportable.ReportStatus
    ''' <summary>
    ''' Backing field for Period, and also the value written to the TAXYEAR column on insert.
    ''' </summary>
    Private m_Year As Long
    Private m_ErrorString As String
    Private m_sInfo As String
    Private iCurrentTaxYear As Integer

    Public Property ErrorMessage() As String
        Get
            Return m_ErrorString
        End Get
        Set(ByVal value As String)
            m_ErrorString = value
        End Set
    End Property

    ''' <summary>
    ''' Like the other editable properties, assigning an equal value leaves m_Dirty untouched, and
    ''' assignments made while m_Loading is set never mark the record dirty.
    ''' </summary>
    Public Property Period() As Long
        Get
            Return m_Year
        End Get
        Set(ByVal value As Long)
            If Not m_Year = value Then
                m_Year = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Private m_Assessment As String
    ''' <summary>
    ''' Chooses which form-specific columns and second-table insert InsertData uses, matched
    ''' case-insensitively against "100"/"sa100", "800"/"sa800" and "900"/"sa900".
    ''' </summary>
    Public Property Assessment() As String
        Get
            Return m_Assessment
        End Get
        Set(ByVal value As String)
            If Not m_Assessment = value Then
                m_Assessment = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property
    Private m_DateCreated As Date
    Private m_EmpRef As String
    ''' <summary>
    ''' Filled from the client row by GetCMData, but InsertData does not write it to any column.
    ''' </summary>
    Public Property EmployersReference() As String
        Get
            Return m_EmpRef
        End Get
        Set(ByVal value As String)
            If Not m_EmpRef = value Then
                m_EmpRef = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property
    Private m_TaxRef As String
    Public Property TaxRef() As String
        Get
            Return m_TaxRef
        End Get
        Set(ByVal value As String)
            If Not m_TaxRef = value Then
                m_TaxRef = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property
    Private m_Status As Long
    Public Property Status() As Long
        Get
            Return m_Status
        End Get
        Set(ByVal value As Long)
            If Not m_Status = value Then
                m_Status = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property
    Private m_TaxDistrict As String
    Public Property TaxDistrict() As String
        Get
            Return m_TaxDistrict
        End Get
        Set(ByVal value As String)
            If Not m_TaxDistrict = value Then
                m_TaxDistrict = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Read-only because it is only assigned inside InsertData, which sets it to today's date just
    ''' before the insert.
    ''' </summary>
    Public ReadOnly Property DateCreated() As Date
        Get
            Return m_DateCreated
        End Get
    End Property

    ''' <summary>
    ''' Identifies this class to the base program type as the VAT product.
    ''' </summary>
    Public Overrides ReadOnly Property ProductID() As OtherProduct
        Get
            Return OtherProduct.VAT
        End Get
    End Property

    ''' <summary>
    ''' Plain message holder. Unlike the editable fields, setting it or ErrorMessage never marks the
    ''' record dirty.
    ''' </summary>
    Public Property InformationMessage() As String
        Get
            Return m_sInfo
        End Get
        Set(ByVal value As String)
            m_sInfo = value
        End Set
    End Property

    ''' <summary>
    ''' New instance
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Instance with assessment specified
    ''' </summary>
    ''' <param name="pAssessment"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal pAssessment As String)
        ' Writes the field directly rather than through the Assessment setter, so a new instance
        ' starts clean whatever assessment it is given.
        m_Assessment = pAssessment
    End Sub

    ''' <summary>
    ''' Returns False only when no client row exists for pRefNo. Any exception is rethrown to the
    ''' caller rather than turned into False, so callers that need to survive a store failure must
    ''' catch it themselves.
    ''' </summary>
    Protected Overloads Overrides Function GetCMData(ByVal pRefNo As Long) As Boolean
        Dim blnOK As Boolean = False
        Dim drBucket As DataRow = Nothing

        Dim sw As New ClientStoreBLL

        Try


            ' A single row supplies every field below except the tax reference, which needs a
            ' separate call to the same store.
            drBucket = sw.GetClientDetailForService(pRefNo)

            If drBucket IsNot Nothing Then

                m_Type = GlobalFunctions.NzString(drBucket("TYPE"), "")

                ' Individuals and sole traders have no company name, so a display name is built
                ' from their personal fields. Any other type, including an empty one, uses the
                ' Name column.
                Select Case m_Type.ToLower
                    Case "individual", "soletrader", "sole trader"
                        ' Only outer spaces are trimmed. Title "", Forename "Ann", Surname "Lee"
                        ' gives "Ann Lee", but Title "Mr", Forename "", Surname "Lee" keeps two
                        ' spaces, giving "Mr  Lee".
                        m_Company.Name = (GlobalFunctions.NzString(drBucket("Title"), "") & " " & GlobalFunctions.NzString(drBucket("Forename"), "") & " " & GlobalFunctions.NzString(drBucket("Surname"), "")).Trim
                    Case Else
                        m_Company.Name = GlobalFunctions.NzString(drBucket("Name"), "")
                End Select

                ' Address slot 0 takes the columns prefixed "1" and slot 2 takes the columns
                ' prefixed "3". Slot 1 is not touched by this method.
                m_ClientID = GlobalFunctions.NzString(drBucket("CLIENTID"), "")
                '####################### Company Address ##################################
                m_Address(0).Address1 = GlobalFunctions.NzString(drBucket("1Address1"), "")
                m_Address(0).Address2 = GlobalFunctions.NzString(drBucket("1Address2"), "")
                m_Address(0).Address3 = GlobalFunctions.NzString(drBucket("1Address3"), "")
                m_Address(0).Address4 = GlobalFunctions.NzString(drBucket("1Address4"), "")
                m_Address(0).Postcode = GlobalFunctions.NzString(drBucket("1Postcode"), "")
                '###########################################################################

                m_Company.VAT = GlobalFunctions.NzString(drBucket("VATno"), "").Replace("_", "")
                ' Underscores are stripped from the reference numbers, so a stored "12_345"
                ' becomes "12345".
                m_Company.UTR = GlobalFunctions.NzString(drBucket("UTR"), "").Replace("_", "")
                m_Company.RegNo = GlobalFunctions.NzString(drBucket("RegisteredNo"), "").Replace("_", "")

                '####################### Business (Trade) Address ######################
                m_Address(2).Address1 = GlobalFunctions.NzString(drBucket("3Address1"), "")
                m_Address(2).Address2 = GlobalFunctions.NzString(drBucket("3Address2"), "")
                m_Address(2).Address3 = GlobalFunctions.NzString(drBucket("3Address3"), "")
                m_Address(2).Address4 = GlobalFunctions.NzString(drBucket("3Address4"), "")
                m_Address(2).Postcode = GlobalFunctions.NzString(drBucket("3Postcode"), "")

                '#####################################################################


                m_EmpRef = GlobalFunctions.NzString(drBucket("EmployerReference"), "")


                m_Person(0).Title = GlobalFunctions.NzString(drBucket("Title"), "")
                m_Person(0).Forename = GlobalFunctions.NzString(drBucket("Forename"), "")
                m_Person(0).Surname = GlobalFunctions.NzString(drBucket("Surname"), "")
                m_Person(0).NINO = GlobalFunctions.NzString(drBucket("NINO"), "").Replace("_", "")

                ' A gender other than male or female, including a blank one, leaves both flags
                ' False rather than defaulting to either.
                Select Case GlobalFunctions.NzString(drBucket("Gender"), "").ToLower
                    Case "male"
                        m_Person(0).Male = True
                        m_Person(0).Female = False
                    Case "female"
                        m_Person(0).Male = False
                        m_Person(0).Female = True
                    Case Else
                        m_Person(0).Male = False
                        m_Person(0).Female = False
                End Select

                ' A missing birth date becomes Date.MinValue, which InsertData later recognises
                ' and writes as a database null.
                m_Person(0).DOB = GlobalFunctions.NzDate(drBucket("DateOfBirth"), Date.MinValue).Value
                ' The tax reference comes from its own store call, so an exception there also
                ' aborts the load.
                m_TaxRef = sw.GetClientTaxRef(pRefNo).Replace("_", "")
                m_TaxDistrict = GlobalFunctions.NzString(drBucket("TaxDistrict"), "").Replace("_", "")

                ' Success means the row was found and copied. Individual fields may still be empty
                ' strings.
                blnOK = True

            Else
                blnOK = False
            End If

        Catch ex As Exception
            blnOK = False
            ' Execution does not reach the sw = Nothing line below when an exception is rethrown
            ' here.
            Throw
        End Try
        sw = Nothing

        Return blnOK


    End Function
    ''' <summary>
    ''' Discards GetCMData's result, so a missing client leaves the previously held values in place
    ''' and gives the caller no signal.
    ''' </summary>
    Public Sub SetClientData(ByVal pClientStore_Refno As Long)
        GetCMData(pClientStore_Refno)
    End Sub
    ''' <summary>
    ''' With a positive pClientStore_RefNo, client details are reloaded first and PartCreate is set
    ''' True. If no client row is found, the method returns False without touching the database.
    ''' With zero, the values already held on the object are inserted as they stand.
    ''' </summary>
    Protected Overrides Function InsertData(Optional ByVal pClientStore_RefNo As Long = 0) As Boolean
        Dim blnOK As Boolean = False
        Dim sbInsert As New StringBuilder
        Dim sbInsertValues As New StringBuilder
        Dim strSAInsert As String = String.Empty
        Dim iParams() As System.Data.Common.DbParameter
        Dim iSAParams() As System.Data.Common.DbParameter
        Dim lngID As Long = 0
        Dim blnProceed As Boolean = True

        If pClientStore_RefNo > 0 Then
            If GetCMData(pClientStore_RefNo) Then
                m_PartCreate = True
            Else
                blnProceed = False
            End If
        End If

        '*********** Add on the output table specifics *************
        Dim strConnection = VATConnectionString
        ' Thirteen slots (0 to 12) hold the twelve shared columns plus Status. The SA100 and SA800
        ' branches grow the array further, and the form-specific builders get a separate ten-slot
        ' array.
        ReDim iParams(12)
        ReDim iSAParams(9)
        If blnProceed Then

            ' A blank or "n/a" report id is replaced with a fresh GUID, so every inserted row
            ' carries a non-empty REPID.
            If String.IsNullOrEmpty(m_REPID) OrElse m_REPID.ToLower.Equals("n/a") Then
                m_REPID = GlobalFunctions.CreateSafeGUID
            End If

            m_DateCreated = Date.Today

            Try

                sbInsert.Append("INSERT INTO PERSONS (")
                sbInsertValues.Append(" VALUES(")

                sbInsert.Append("[Title], ")
                sbInsertValues.Append("@Title, ")
                If String.IsNullOrEmpty(m_Person(0).Title) Then
                    iParams(0) = Parameter("@Title", String.Empty)
                Else
                    iParams(0) = Parameter("@Title", m_Person(0).Title)
                End If

                sbInsert.Append("[Firstname], ")
                sbInsertValues.Append("@Forename, ")
                If String.IsNullOrEmpty(m_Person(0).Forename) Then
                    iParams(1) = Parameter("@Forename", String.Empty)
                Else
                    iParams(1) = Parameter("@Forename", m_Person(0).Forename)
                End If

                sbInsert.Append("[Lastname], ")
                sbInsertValues.Append("@Surname, ")
                If String.IsNullOrEmpty(m_Person(0).Surname) Then
                    iParams(2) = Parameter("@Surname", String.Empty)
                Else
                    iParams(2) = Parameter("@Surname", m_Person(0).Surname)
                End If

                sbInsert.Append("[Name], ")
                sbInsertValues.Append("@COMPNAME, ")
                If String.IsNullOrEmpty(m_Company.Name) Then
                    iParams(3) = Parameter("@COMPNAME", String.Empty)
                Else
                    iParams(3) = Parameter("@COMPNAME", m_Company.Name)
                End If

                sbInsert.Append("[DOB], ")
                sbInsertValues.Append("@DOB, ")
                ' Under Option Strict Off the string converts to a Date. Because day and month are
                ' both 01, the result is the same either way round, so Date.MinValue maps to a
                ' database null.
                If m_Person(0).DOB <= "01/01/0001" Then
                    iParams(4) = Parameter("@DOB", DBNull.Value)
                Else
                    iParams(4) = Parameter("@DOB", m_Person(0).DOB)
                End If

                sbInsert.Append("[FEMALE], ")
                sbInsertValues.Append("@FEMALE, ")

                iParams(5) = Parameter("@FEMALE", m_Person(0).Female)

                sbInsert.Append("[TAXYEAR], ")
                sbInsertValues.Append("@TaxYear, ")
                iParams(6) = Parameter("@TaxYear", m_Year)


                sbInsert.Append("[DateCreated], ")
                sbInsertValues.Append("@DateCreated, ")
                iParams(7) = Parameter("@DateCreated", m_DateCreated)

                sbInsert.Append("[REPID], ")
                sbInsertValues.Append("@REPID, ")
                iParams(8) = Parameter("@REPID", m_REPID)

                sbInsert.Append("[PARTCREATE], ")
                sbInsertValues.Append("@PartCreate, ")
                ' Records whether the row was built from a fresh client-store load, as set at the
                ' top of this method.
                iParams(9) = Parameter("@PartCreate", m_PartCreate)

                sbInsert.Append("[UTR], ")
                sbInsertValues.Append("@UTR, ")
                If String.IsNullOrEmpty(m_Company.UTR) Then
                    iParams(10) = Parameter("@UTR", String.Empty)
                Else
                    iParams(10) = Parameter("@UTR", m_Company.UTR)
                End If

                sbInsert.Append("[REP_REF], ")
                sbInsertValues.Append("@REPREF, ")
                If String.IsNullOrEmpty(m_ClientID) Then
                    iParams(11) = Parameter("@REPREF", String.Empty)
                Else
                    iParams(11) = Parameter("@REPREF", m_ClientID)
                End If

                ' Each branch appends the closing bracket of both the column list and the
                ' values list. Only the last column of each branch ends with ")". An unset or
                ' other assessment has no return to insert, so nothing is written and the
                ' function returns False.
                Select Case If(m_Assessment, String.Empty).ToLower
                    Case "100", "sa100"
                        ' Sixteen slots (0 to 15): the thirteen shared ones plus TAXREF, REF and
                        ' CLIENTREF.
                        ReDim Preserve iParams(15)
                        sbInsert.Append("[Status], ")
                        sbInsertValues.Append("@Status, ")
                        iParams(12) = Parameter("@Status", m_Status)

                        sbInsert.Append("[TAXREF], ")
                        sbInsertValues.Append("@TAXREF, ")
                        If String.IsNullOrEmpty(m_TaxRef) Then
                            iParams(13) = Parameter("@TAXREF", String.Empty)
                        Else
                            iParams(13) = Parameter("@TAXREF", m_TaxRef)
                        End If

                        sbInsert.Append("[REF], ")
                        sbInsertValues.Append("@REF, ")
                        If String.IsNullOrEmpty(m_ClientID) Then
                            iParams(14) = Parameter("@REF", String.Empty)
                        Else
                            iParams(14) = Parameter("@REF", m_ClientID)
                        End If

                        sbInsert.Append("[CLIENTREF])")
                        sbInsertValues.Append("@CLIENTREF)")
                        If String.IsNullOrEmpty(m_ClientID) Then
                            iParams(15) = Parameter("@CLIENTREF", String.Empty)
                        Else
                            iParams(15) = Parameter("@CLIENTREF", m_ClientID)
                        End If

                    Case "800", "sa800"
                        ' Seventeen slots (0 to 16), one more than SA100 for the PARTNER column.
                        ReDim Preserve iParams(16)
                        sbInsert.Append("[Status], ")
                        sbInsertValues.Append("@Status, ")
                        iParams(12) = Parameter("@Status", m_Status)

                        sbInsert.Append("[TAXREF], ")
                        sbInsertValues.Append("@TAXREF, ")
                        If String.IsNullOrEmpty(m_TaxRef) Then
                            iParams(13) = Parameter("@TAXREF", String.Empty)
                        Else
                            iParams(13) = Parameter("@TAXREF", m_TaxRef)
                        End If

                        sbInsert.Append("[REF], ")
                        sbInsertValues.Append("@REF, ")
                        If String.IsNullOrEmpty(m_ClientID) Then
                            iParams(14) = Parameter("@REF", String.Empty)
                        Else
                            iParams(14) = Parameter("@REF", m_ClientID)
                        End If

                        sbInsert.Append("[PARTNER], ")
                        sbInsertValues.Append("@Part, ")
                        ' Every SA800 row is written with PARTNER set True.
                        iParams(15) = Parameter("@Part", True)

                        sbInsert.Append("[CLIENTREF])")
                        sbInsertValues.Append("@CLIENTREF)")
                        If String.IsNullOrEmpty(m_ClientID) Then
                            iParams(16) = Parameter("@CLIENTREF", String.Empty)
                        Else
                            iParams(16) = Parameter("@CLIENTREF", m_ClientID)
                        End If
                    Case "900", "sa900"
                        ' SA900 adds only Status, which fills slot 12 exactly, so no resize is
                        ' needed.
                        sbInsert.Append("[Status])")
                        sbInsertValues.Append("@Status)")
                        iParams(12) = Parameter("@Status", m_Status)

                    Case Else
                        Return False
                End Select


                ' The values clause is appended after the column list. Each list already ends with
                ' the ")" added by the chosen branch, giving a complete INSERT statement.
                sbInsert.Append(sbInsertValues.ToString)

                ' A positive return is taken as the new PERSONS identity. Zero or less means
                ' nothing usable was inserted, and the method returns False.
                lngID = ExecuteNonQueryWithReturnIdentity(strConnection, sbInsert.ToString, iParams)

                If lngID > 0 Then

                    m_RefNo = lngID

                    ' Failures from here on are not rethrown. They roll back the PERSONS row and
                    ' return False, so a persons record is kept only when its form-specific row
                    ' also exists.
                    Try
                        'Add the specifics
                        Select Case m_Assessment.ToLower
                            ' m_Assessment cannot be Nothing here, because the earlier Select
                            ' already returned for anything outside these three pairs. strSAInsert
                            ' is therefore always assigned.
                            Case "100", "sa100"
                                'do 100 stuff
                                strSAInsert = SA100SpecificInsert(m_RefNo, iSAParams)

                            Case "800", "sa800"
                                'do 800 stuff
                                strSAInsert = SA800SpecificInsert(m_RefNo, iSAParams)

                            Case "900", "sa900"
                                'do 900 stuff
                                strSAInsert = SA900SpecificInsert(m_RefNo, iSAParams)

                        End Select


                        ' The form-specific builder receives the new identity and the iSAParams
                        ' array, and its statement runs on the same VAT connection.
                        If ExecuteNonQueryWithReturnIdentity(strConnection, strSAInsert, iSAParams) > 0 Then
                            blnOK = True
                        Else
                            blnOK = False
                            ' Removes the PERSONS row just inserted when the second insert reports
                            ' no identity.
                            DeletePersonsRecord(m_RefNo)
                        End If


                    Catch ex As Exception
                        blnOK = False
                        ' Applies the same rollback when building or running the second insert
                        ' throws.
                        DeletePersonsRecord(m_RefNo)
                    End Try
                Else
                    blnOK = False
                End If

            Catch ex As Exception
                blnOK = False
                ' Errors while building or running the PERSONS insert propagate to the caller. In
                ' that case no rollback is attempted, because no identity was obtained.
                Throw
            End Try
        End If
        Return blnOK
    End Function

    ''' <summary>
    ''' Records the reference number only and reports success. No database read happens here, so the
    ''' other fields keep their current values.
    ''' </summary>
    Public Overrides Function Load(ByVal pRefNo As Long) As Boolean
        m_RefNo = pRefNo

        Return True
    End Function

    ''' <summary>
    ''' Reports success without reading or storing pREPID.
    ''' </summary>
    Public Overrides Function Load(ByVal pREPID As String) As Boolean
        Return True
    End Function

End Class
