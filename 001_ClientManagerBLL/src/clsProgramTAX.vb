' Holds one client's tax program (tax year, assessment form, references, status and district) and
' writes it into the tax or trusts database. GetCMData reads the client row through
' ClientStoreBLL, picks a default assessment and the GUID column that becomes the REPID from the
' client type, and fills the inherited company, address and person fields. InsertData can call
' GetCMData first, then builds a parameterised INSERT into PERSONS whose columns depend on the
' assessment, and follows it with a form-specific insert built by SA100SpecificInsert,
' SA800SpecificInsert or SA900SpecificInsert keyed on the new identity. If that second insert
' fails, DeletePersonsRecord is called with the new key. The property setters mark the object
' dirty only when a value really changes outside loading, and both Load overloads touch no
' database.
Imports ClientManager_BLL.clsGlobalVariables
Imports System.Data
Imports ClientManager_DAL
Imports System.ComponentModel
Imports ClientManager_BLL.GlobalFunctions
Imports System.Text
Imports System.Data.Common
Imports DAC_DAL.DacClientManager

Partial Public Class clsProgramTAX
  Inherits absProgram
  Implements iImportable

  Public Event ReportStatus As iImportable.ReportStatusEventHandler Implements iImportable.ReportStatus

  ''' <summary>
  ''' Tax year exposed as Period and written to the TAXYEAR column by InsertData.
  ''' </summary>
  Private m_Year As Long
  ''' <summary>
  ''' Form code set by the constructor, by a caller or by the defaults in GetCMData; it is always
  ''' compared in lower case, so "SA900" and "900" take the same path.
  ''' </summary>
  Private m_Assessment As String
  ''' <summary>
  ''' Set to today's date only inside InsertData, just before the PERSONS row is built.
  ''' </summary>
  Private m_DateCreated As DateTime
  ''' <summary>
  ''' Filled from the EmployerReference column in GetCMData.
  ''' </summary>
  Private m_EmpRef As String
  ''' <summary>
  ''' Filled by DAC.GetClientTaxRef with underscores removed; InsertData writes it to TAXREF for
  ''' SA100 and SA800 only.
  ''' </summary>
  Private m_TaxRef As String
  Private m_Status As Long
  Private m_TaxDistrict As String

  Private m_ErrorString As String
  Private m_sInfo As String


  Private iCurrentTaxYear As Integer

  ''' <summary>
  ''' Used to store error messages after an import process
  ''' </summary>
  Property ErrorMessage() As String
      Get
          Return m_ErrorString
      End Get
      Set(ByVal value As String)
          m_ErrorString = value
      End Set
  End Property


  ''' <summary>
  ''' Get/Set the Tax Year of the Program
  ''' </summary>
  Public Property Period() As Long
    Get
      Return m_Year
    End Get
    Set(ByVal value As Long)
      ' A setter marks the object dirty only when the value differs and m_Loading is not set, so
      ' values assigned during a load are not treated as edits.
      If (m_Year <> value) Then
        m_Year = value
        If (Not m_Loading) Then m_Dirty = True
      End If
    End Set
  End Property

  ''' <summary>
  ''' Get/Set the Assessment for the Tax Program
  ''' </summary>
  Public Property Assessment() As String
    Get
      Return m_Assessment
    End Get
    Set(ByVal value As String)
      ' VB string inequality treats Nothing and "" as equal, so assigning "" over an unset value
      ' does not mark the object dirty.
      If (m_Assessment <> value) Then
        m_Assessment = value
        If (Not m_Loading) Then m_Dirty = True
      End If
    End Set
  End Property

  ''' <summary>
  ''' Get/Set the Employers Reference for the Tax Program
  ''' </summary>
  Public Property EmployersReference() As String
    Get
      Return m_EmpRef
    End Get
    Set(ByVal value As String)
      If (m_EmpRef <> value) Then
        m_EmpRef = value
        If (Not m_Loading) Then m_Dirty = True
      End If
    End Set
  End Property

  ''' <summary>
  ''' Get/Set the Tax Reference for the Tax Program
  ''' </summary>
  Public Property TaxRef() As String
    Get
      Return m_TaxRef
    End Get
    Set(ByVal value As String)
      If (m_TaxRef <> value) Then
        m_TaxRef = value
        If (Not m_Loading) Then m_Dirty = True
      End If
    End Set
  End Property

  ''' <summary>
  ''' Get/Set the Status for the Tax Program
  ''' </summary>
  Public Property Status() As Long
    Get
      Return m_Status
    End Get
    Set(ByVal value As Long)
      If (m_Status <> value) Then
        m_Status = value
        If (Not m_Loading) Then m_Dirty = True
      End If
    End Set
  End Property

  ''' <summary>
  ''' Get/Set the Tax District for the Tax Program
  ''' </summary>
  Public Property TaxDistrict() As String
    Get
      Return m_TaxDistrict
    End Get
    Set(ByVal value As String)
      If (m_TaxDistrict <> value) Then
        m_TaxDistrict = value
        If (Not m_Loading) Then m_Dirty = True
      End If
    End Set
  End Property


  ''' <summary>
  ''' Return the Date the Tax Program was created
  ''' </summary>
  Public ReadOnly Property DateCreated() As DateTime
    Get
      Return m_DateCreated
    End Get
  End Property

  ''' <summary>
  ''' Get the ProductID of this Tax Object
  ''' </summary>
  Public Overrides ReadOnly Property ProductID() As OtherProduct
    Get
      ' "900" or "sa900" in any case gives Trust; every other code, e.g. "SA100" or "SA800", gives
      ' Tax.
      Select Case m_Assessment.ToLower
        Case "900", "sa900"
          Return OtherProduct.Trust
        Case Else
          Return OtherProduct.Tax
      End Select
    End Get
  End Property

  Public Property InformationMessage As String
    Get
      Return m_sInfo
    End Get
    Set(value As String)
      m_sInfo = value
    End Set
  End Property


  ''' <summary>
  ''' Create a new Program object
  ''' </summary>
  Public Sub New()

  End Sub

  ''' <summary>
  ''' Presetting the assessment makes GetCMData keep it instead of applying its type-based default.
  ''' </summary>
  Public Sub New(pAssessment As String)
    m_Assessment = pAssessment
  End Sub

  ''' <summary>
  ''' Get the base data from the clientmanager and assign to this object.
  ''' </summary>
  ''' <returns>boolean indiciating success</returns>
  ''' <remarks></remarks>
  Protected Overrides Function GetCMData(pRefNo As Long) As Boolean
    Dim bReturn As Boolean = False
    Dim rowClient As DataRow = Nothing
    Dim DAC As New ClientStoreBLL
    Try
      ' A missing row returns False and leaves every field unchanged.
      rowClient = DAC.GetClientDetailForService(pRefNo)
      If Not rowClient Is Nothing Then
        m_Type = NzString(rowClient("TYPE"), "")
        ' The client type decides the default assessment, applied only while m_Assessment is
        ' empty, and which GUID column feeds m_REPID; a null GUID gives "N/A" in m_REPID, which
        ' InsertData later replaces with a new GUID, but "" in m_OldRepID.
        Select Case m_Type.ToLower
          Case "individual", "soletrader", "sole trader"
            If String.IsNullOrEmpty(m_Assessment) Then
              m_Assessment = "SA100"
            End If

            ' Each part defaults to "" before joining, so an empty title gives " John Smith",
            ' trimmed to "John Smith", while an empty forename leaves an inner double space, e.g.
            ' "Mr  Smith".
            m_Company.Name = (NzString(rowClient("Title"), "") & " " & NzString(rowClient("Forename"), "") & " " & NzString(rowClient("Surname"), "")).Trim
            m_REPID = NzString(rowClient("GUIDTAX"), "N/A")
            m_OldRepID = NzString(rowClient("GUIDTAX"), "")
          Case "partnership"
            If String.IsNullOrEmpty(m_Assessment) Then
              m_Assessment = "SA800"
            End If

            m_Company.Name = NzString(rowClient("Name"), "")
            m_REPID = NzString(rowClient("GUIDTAX"), "N/A")
            m_OldRepID = NzString(rowClient("GUIDTAX"), "")
          Case "trusts", "trust"
            If String.IsNullOrEmpty(m_Assessment) Then
              m_Assessment = "SA900"
            End If

            m_Company.Name = NzString(rowClient("Name"), "")
            m_REPID = NzString(rowClient("GUIDTRUSTS"), "N/A")
            m_OldRepID = NzString(rowClient("GUIDTRUSTS"), "")
          Case "charitable trust"
            ' GetSetting reads a VB application setting whose default is "0"; only the value 1
            ' treats a charitable trust like a trust (SA900 default, GUIDTRUSTS), otherwise it
            ' follows the generic path using GUIDTAX.
            If CDbl(GetSetting("cm+", "controls", "pmdebugclientref", CStr(0))) = 1 Then
              If String.IsNullOrEmpty(m_Assessment) Then
                m_Assessment = "SA900"
              End If

              m_Company.Name = NzString(rowClient("Name"), "")
              m_REPID = NzString(rowClient("GUIDTRUSTS"), "N/A")
              m_OldRepID = NzString(rowClient("GUIDTRUSTS"), "")
            Else
              ' This branch and the Case Else branch leave m_Assessment as it was, so it can stay
              ' empty.
              m_Company.Name = NzString(rowClient("Name"), "")
              m_REPID = NzString(rowClient("GUIDTAX"), "N/A")
              m_OldRepID = NzString(rowClient("GUIDTAX"), "")
            End If
          Case Else
            m_Company.Name = NzString(rowClient("Name"), "")
            m_REPID = NzString(rowClient("GUIDTAX"), "N/A")
            m_OldRepID = NzString(rowClient("GUIDTAX"), "")
        End Select

        ' InsertData writes this client ID to REP_REF and, for SA100 and SA800, also to REF and
        ' CLIENTREF.
        m_ClientID = NzString(rowClient("CLIENTID"), "")

        ' m_Address(0) takes the columns prefixed 1 and m_Address(2) those prefixed 3;
        ' m_Address(1) is not touched here.
        m_Address(0).Address1 = NzString(rowClient("1Address1"), "")
        m_Address(0).Address2 = NzString(rowClient("1Address2"), "")
        m_Address(0).Address3 = NzString(rowClient("1Address3"), "")
        m_Address(0).Address4 = NzString(rowClient("1Address4"), "")
        m_Address(0).Postcode = NzString(rowClient("1Postcode"), "")

        ' Underscores are stripped from reference numbers, so "123_456" becomes "123456".
        m_Company.VAT = NzString(rowClient("VATno"), "").Replace("_", "")
        m_Company.UTR = NzString(rowClient("UTR"), "").Replace("_", "")
        m_Company.RegNo = NzString(rowClient("RegisteredNo"), "").Replace("_", "")

        m_Address(2).Address1 = NzString(rowClient("3Address1"), "")
        m_Address(2).Address2 = NzString(rowClient("3Address2"), "")
        m_Address(2).Address3 = NzString(rowClient("3Address3"), "")
        m_Address(2).Address4 = NzString(rowClient("3Address4"), "")
        m_Address(2).Postcode = NzString(rowClient("3Postcode"), "")

        m_EmpRef = NzString(rowClient("EmployerReference"), "")

        m_Person(0).Title = NzString(rowClient("Title"), "")
        m_Person(0).Forename = NzString(rowClient("Forename"), "")
        m_Person(0).Surname = NzString(rowClient("Surname"), "")
        m_Person(0).NINO = NzString(rowClient("NINO"), "").Replace("_", "")

        ' Only "male" or "female", in any case, sets a flag; any other value clears both, and
        ' InsertData writes only the Female flag.
        Select Case NzString(rowClient("Gender"), "").ToLower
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
        ' A null date of birth becomes Date.MinValue, which InsertData turns into DBNull.
        m_Person(0).DOB = NzDate(rowClient("DateOfBirth"), Date.MinValue).Value
        m_TaxRef = DAC.GetClientTaxRef(pRefNo).Replace("_", "")
        m_TaxDistrict = NzString(rowClient("TaxDistrict"), "").Replace("_", "")
        bReturn = True
      Else
        bReturn = False
      End If

    Catch ex As Exception
      bReturn = False
      ' Errors go up to the caller rather than coming back as False.
      Throw
    Finally

    End Try

    DAC = Nothing
    Return bReturn
  End Function

  Public Sub SetClientData(pClientStore_Refno As Long)
    ' The success result of GetCMData is discarded, so a missing client leaves the object as it
    ' was without any signal.
    GetCMData(pClientStore_Refno)
  End Sub

  ''' <summary>
  ''' Insert a Tax Program into the live DB
  ''' </summary>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Protected Overrides Function InsertData(Optional pClientStore_RefNo As Long = 0) As Boolean
    Dim bReturn As Boolean = False
    Dim strCols As New StringBuilder
    Dim strVals As New StringBuilder
    Dim VariableSystemName As String = String.Empty
    Dim p(), pSpecific() As DbParameter
    Dim ConnectionString As String
    Dim VariableRefNo As Long = 0L
    Dim bContinue As Boolean = True

    ' With a positive ref number the client data is reloaded and the row is flagged as
    ' part-created; a failed load skips the insert and returns False. With 0 the current field
    ' values are used and m_PartCreate keeps its existing value.
    If pClientStore_RefNo > 0 Then
      If GetCMData(pClientStore_RefNo) Then
        m_PartCreate = True
      Else
        bContinue = False
      End If
    End If

    ' The assessment picks the database and sizes the parameter arrays; ReDim p(12) gives 13
    ' slots, 0 to 12, matching the twelve shared columns plus SA900's Status, while SA800 fills 0
    ' to 16 and SA100 fills 0 to 15.
    Select Case m_Assessment.ToLower
      Case "900", "sa900"
        ConnectionString = clsClientM.TRUSTSConnectionString
        ReDim p(12)
        ReDim pSpecific(9)
      Case "800", "sa800"
        ConnectionString = clsClientM.TAXConnectionString
        ReDim p(16)
        ReDim pSpecific(8)
      Case "100", "sa100"
        ConnectionString = clsClientM.TAXConnectionString
        ReDim p(15)
        ReDim pSpecific(11)
    End Select


    If bContinue Then
      ' The "N/A" placeholder from GetCMData, or an empty value, is replaced with a fresh GUID.
      If m_REPID.ToLower.Equals("n/a") OrElse String.IsNullOrEmpty(m_REPID) Then
        m_REPID = CreateSafeGUID()
      End If

      m_DateCreated = Date.Today

      Try
        ' Column names and parameter names are built side by side and joined later, giving e.g.
        ' "INSERT INTO PERSONS ([Title], ..., [Status]) VALUES(@Title, ..., @Status)".
        strCols.Append("INSERT INTO PERSONS (")
        strVals.Append(" VALUES(")

        strCols.Append("[Title], ")
        strVals.Append("@Title, ")
        ' Empty or unset text is sent as "" so these columns receive an empty string rather than
        ' null.
        If String.IsNullOrEmpty(m_Person(0).Title) Then
          p(0) = clsClientM.Parameter("@Title", String.Empty)
        Else
          p(0) = clsClientM.Parameter("@Title", m_Person(0).Title)
        End If

        strCols.Append("[Firstname], ")
        strVals.Append("@Forename, ")
        If String.IsNullOrEmpty(m_Person(0).Forename) Then
          p(1) = clsClientM.Parameter("@Forename", String.Empty)
        Else
          p(1) = clsClientM.Parameter("@Forename", m_Person(0).Forename)
        End If

        strCols.Append("[Lastname], ")
        strVals.Append("@Surname, ")
        If String.IsNullOrEmpty(m_Person(0).Surname) Then
          p(2) = clsClientM.Parameter("@Surname", String.Empty)
        Else
          p(2) = clsClientM.Parameter("@Surname", m_Person(0).Surname)
        End If

        strCols.Append("[Name], ")
        strVals.Append("@COMPNAME, ")
        If String.IsNullOrEmpty(m_Company.Name) Then
          p(3) = clsClientM.Parameter("@COMPNAME", String.Empty)
        Else
          p(3) = clsClientM.Parameter("@COMPNAME", m_Company.Name)
        End If

        strCols.Append("[DOB], ")
        strVals.Append("@DOB, ")
        ' An unset birth date (Date.MinValue) is stored as DBNull.
        If CDate(m_Person(0).DOB) <= CDate("01/01/0001") Then
          p(4) = clsClientM.Parameter("@DOB", DBNull.Value)
        Else
          p(4) = clsClientM.Parameter("@DOB", m_Person(0).DOB)
        End If

        strCols.Append("[FEMALE], ")
        strVals.Append("@FEMALE, ")
        p(5) = clsClientM.Parameter("@FEMALE", m_Person(0).Female)

        strCols.Append("[TAXYEAR], ")
        strVals.Append("@TaxYear, ")
        p(6) = clsClientM.Parameter("@TaxYear", m_Year)

        strCols.Append("[DateCreated], ")
        strVals.Append("@DateCreated, ")
        p(7) = clsClientM.Parameter("@DateCreated", m_DateCreated)

        strCols.Append("[REPID], ")
        strVals.Append("@REPID, ")
        p(8) = clsClientM.Parameter("@REPID", m_REPID)

        strCols.Append("[PARTCREATE], ")
        strVals.Append("@PartCreate, ")
        p(9) = clsClientM.Parameter("@PartCreate", m_PartCreate)

        strCols.Append("[UTR], ")
        strVals.Append("@UTR, ")
        If String.IsNullOrEmpty(m_Company.UTR) Then
          p(10) = clsClientM.Parameter("@UTR", String.Empty)
        Else
          p(10) = clsClientM.Parameter("@UTR", m_Company.UTR)
        End If


        strCols.Append("[REP_REF], ")
        strVals.Append("@REPREF, ")
        If String.IsNullOrEmpty(m_ClientID) Then
          p(11) = clsClientM.Parameter("@REPREF", String.Empty)
        Else
          p(11) = clsClientM.Parameter("@REPREF", m_ClientID)
        End If


        ' Each branch ends with the column that closes both parentheses, so adding a column means
        ' moving the closing ")" to the new last entry and growing the matching ReDim.
        Select Case m_Assessment.ToLower
          Case "100", "sa100"
            strCols.Append("[Status], ")
            strVals.Append("@Status, ")
            p(12) = clsClientM.Parameter("@Status", m_Status)

            strCols.Append("[TAXREF], ")
            strVals.Append("@TAXREF, ")
            If String.IsNullOrEmpty(m_TaxRef) Then
              p(13) = clsClientM.Parameter("@UTR", String.Empty)
            Else
              p(13) = clsClientM.Parameter("@UTR", m_TaxRef)
            End If


            strCols.Append("[REF], ")
            strVals.Append("@REF, ")
            If String.IsNullOrEmpty(m_ClientID) Then
              p(14) = clsClientM.Parameter("@REF", String.Empty)
            Else
              p(14) = clsClientM.Parameter("@REF", m_ClientID)
            End If

            strCols.Append("[CLIENTREF])")
            strVals.Append("@CLIENTREF)")
            If String.IsNullOrEmpty(m_ClientID) Then
              p(15) = clsClientM.Parameter("@CLIENTREF", String.Empty)
            Else
              p(15) = clsClientM.Parameter("@CLIENTREF", m_ClientID)
            End If
          Case "800", "sa800"
            strCols.Append("[Status], ")
            strVals.Append("@Status, ")
            p(12) = clsClientM.Parameter("@Status", m_Status)

            strCols.Append("[TAXREF], ")
            strVals.Append("@TAXREF, ")
            If String.IsNullOrEmpty(m_TaxRef) Then
              p(13) = clsClientM.Parameter("@UTR", String.Empty)
            Else
              p(13) = clsClientM.Parameter("@UTR", m_TaxRef)
            End If

            strCols.Append("[REF], ")
            strVals.Append("@REF, ")
            If String.IsNullOrEmpty(m_ClientID) Then
              p(14) = clsClientM.Parameter("@REF", String.Empty)
            Else
              p(14) = clsClientM.Parameter("@REF", m_ClientID)
            End If

            strCols.Append("[PARTNER], ")
            strVals.Append("@Part, ")
            ' Rows written for a partnership return always carry PARTNER set to True.
            p(15) = clsClientM.Parameter("@Part", True)

            strCols.Append("[CLIENTREF])")
            strVals.Append("@CLIENTREF)")
            If String.IsNullOrEmpty(m_ClientID) Then
              p(16) = clsClientM.Parameter("@CLIENTREF", String.Empty)
            Else
              p(16) = clsClientM.Parameter("@CLIENTREF", m_ClientID)
            End If
          Case "900", "sa900"
            strCols.Append("[Status])")
            strVals.Append("@Status)")
            p(12) = clsClientM.Parameter("@Status", m_Status)
        End Select

        ' The VALUES part is appended to the column list to form one statement.
        strCols.Append(strVals.ToString)

        ' The insert returns the new identity; a value of 0 or less means no row was created and
        ' False is returned.
        VariableRefNo = clsClientM.ExecuteNonQueryWithReturnIdentity(ConnectionString, strCols.ToString, p)

        If VariableRefNo > 0 Then
          ' The new key is stored before the form-specific insert so that insert can reference the
          ' PERSONS row.
          m_RefNo = VariableRefNo

          Try
            ' Each builder receives the new key, fills pSpecific and returns the SQL text of the
            ' second insert.
            Select Case m_Assessment.ToLower
              Case "100", "sa100"
                'call the sa100 specific part of the import
                VariableSystemName = SA100SpecificInsert(m_RefNo, pSpecific)

              Case "800", "sa800"
                'call the sa800 specific part of the import
                VariableSystemName = SA800SpecificInsert(m_RefNo, pSpecific)

              Case "900", "sa900"
                'call the sa900 specific part of the import
                VariableSystemName = SA900SpecificInsert(m_RefNo, pSpecific)

            End Select


            ' The second insert uses the same connection string; a non-positive result or any
            ' exception here calls DeletePersonsRecord with the new key and returns False without
            ' rethrowing, though m_RefNo keeps that key.
            If clsClientM.ExecuteNonQueryWithReturnIdentity(ConnectionString, VariableSystemName, pSpecific) > 0 Then
              bReturn = True
            Else
              bReturn = False
              DeletePersonsRecord(m_RefNo)
            End If
          Catch ex As Exception
            bReturn = False
            DeletePersonsRecord(m_RefNo)
          End Try
        Else
          bReturn = False
        End If
      Catch ex As Exception
        bReturn = False
        ' Errors while building or running the PERSONS insert are rethrown to the caller.
        Throw
      End Try

    End If

    Return bReturn

  End Function


  ''' <summary>
  ''' Load a TAX object - no action!
  ''' </summary>
  ''' <param name="pRefNo"></param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Overrides Function Load(pRefNo As Long) As Boolean
    ' Only the reference number is stored; no data is read.
    m_RefNo = pRefNo
    Return True
  End Function

  ''' <summary>
  ''' Load a program object - NA
  ''' </summary>
  ''' <param name="pREPID"></param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Overrides Function Load(pREPID As String) As Boolean
    ' Nothing is loaded for a REPID and success is always reported.
    Return True
  End Function

End Class
