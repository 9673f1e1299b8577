' Caches system-wide settings in shared fields and exposes them as shared properties, and also
' reads and writes single SYSTEM_INFO columns directly. The fSetup initializer runs SET_UP when
' the type is first used, and SET_UP loads the practice name, address, signing names, build number
' and update-prompt value through setPracticeDetails. Folder paths are cached separately by
' setSystemPaths, which must be called with a base folder before the path properties hold values;
' it reads and saves them in the per-user settings store used by GetSetting and SaveSetting.
' Fill_All, Get_All and GetBy_RefNO work through one lazily created SYSTEM_INFO table adapter
' instead of raw SQL.
Imports ClientManager_DAL
Imports System.Text
Public Class System_InfoBLL
    Private Shared fMinutesTemplatesPath As String
    Private Shared fMinutesDocsPath As String

    Private Shared fAgencyName As String

    Private Shared fAgencyAddress As Address
    Private Shared fAgencySignature1 As String
    Private Shared fAgencySignature2 As String
    Private Shared fAgencySignature3 As String
    Private Shared fAgencySignature4 As String
    Private Shared fAgencySignature5 As String

    Private Shared flCurrentBuild As Long
    Private Shared fUpdatePrompt As Long
    Private Shared fShareCertTemplatePath As String
    Private Shared fShareCertDocPath As String
    Private Shared fPDFDocumentsPath As String

    ''' <summary>
    ''' Shared initializers run in declaration order on first use of the type, so this line queries
    ''' the database before any member returns. If that query throws, the type fails to initialize
    ''' and every later use raises TypeInitializationException.
    ''' </summary>
    Private Shared fSetup As Boolean = SET_UP()
    ''' <summary>
    ''' This initializer runs after fSetup's, which is harmless because setPracticeDetails does not
    ''' use the adapter; Adapter creates the instance on first access.
    ''' </summary>
    Private Shared _ClientStoreTableAdapter As ClientManager_DAL.ds_ClientManagerTableAdapters.SYSTEM_INFOTableAdapter = Nothing

    Shared Property ShareCertificateTemplatePath As String
        Get
            Return fShareCertTemplatePath
        End Get
        Set(value As String)
            fShareCertTemplatePath = value
        End Set
    End Property

    Shared Property ShareCertificateDocumentsPath As String
        Get
            Return fShareCertDocPath
        End Get
        Set(value As String)
            fShareCertDocPath = value
        End Set
    End Property
    Shared Property MinutesTemplatesPath As String
        Get
            Return fMinutesTemplatesPath
        End Get
        Set(value As String)
            fMinutesTemplatesPath = value
        End Set
    End Property
    Shared Property MinutesDocumentsPath As String
        Get
            Return fMinutesDocsPath
        End Get
        Set(value As String)
            fMinutesDocsPath = value
        End Set
    End Property
    Shared Property PDFDocumentsPath As String
        Get
            Return fPDFDocumentsPath
        End Get
        Set(value As String)
            fPDFDocumentsPath = value
        End Set
    End Property
    Shared Property AgencyName As String
        Get
            Return fAgencyName
        End Get
        Set(value As String)
            fAgencyName = value
        End Set
    End Property

    ''' <summary>
    ''' setPracticeDetails replaces the whole Address object, so a reference taken earlier keeps the
    ''' previous values.
    ''' </summary>
    Shared Property AgencyAddress As Address
        Get
            Return fAgencyAddress
        End Get
        Set(value As Address)
            fAgencyAddress = value
        End Set
    End Property

    Shared Property AgencySignature1 As String
        Get
            Return fAgencySignature1
        End Get
        Set(value As String)
            fAgencySignature1 = value
        End Set
    End Property
    Shared Property AgencySignature2 As String
        Get
            Return fAgencySignature2
        End Get
        Set(value As String)
            fAgencySignature2 = value
        End Set
    End Property
    Shared Property AgencySignature3 As String
        Get
            Return fAgencySignature3
        End Get
        Set(value As String)
            fAgencySignature3 = value
        End Set
    End Property
    Shared Property AgencySignature4 As String
        Get
            Return fAgencySignature4
        End Get
        Set(value As String)
            fAgencySignature4 = value
        End Set
    End Property
    Shared Property AgencySignature5 As String
        Get
            Return fAgencySignature5
        End Get
        Set(value As String)
            fAgencySignature5 = value
        End Set
    End Property
    ''' <summary>
    ''' Holds the BuildNumber column, or 1 when that column is null.
    ''' </summary>
    Shared Property lBuildNumber As Long
        Get
            Return flCurrentBuild
        End Get
        Set(value As Long)
            flCurrentBuild = value
        End Set
    End Property
    ''' <summary>
    ''' The stored number: 2 is manual checking only, anything else automatic.
    ''' </summary>
    Shared Property PromptUpdate As Long
        Get
            Return fUpdatePrompt
        End Get
        Set(value As Long)
            fUpdatePrompt = value
        End Set
    End Property

    ''' <summary>
    ''' Created on first access and then shared by every caller of the adapter-based helpers below.
    ''' </summary>
    Private Shared ReadOnly Property Adapter As ClientManager_DAL.ds_ClientManagerTableAdapters.SYSTEM_INFOTableAdapter
        Get
            If _ClientStoreTableAdapter Is Nothing Then
                _ClientStoreTableAdapter = New ClientManager_DAL.ds_ClientManagerTableAdapters.SYSTEM_INFOTableAdapter
            End If
            Return _ClientStoreTableAdapter
        End Get
    End Property

#Region "Special Tasks"

    ''' <summary>
    ''' Fills the caller's table in place. The function can only return False: on failure the
    ''' exception is rethrown before Retval can reach the caller.
    ''' </summary>
    Public Shared Function Fill_All(ByVal DatasetTableIn As ClientManager_DAL.ds_ClientManager.SYSTEM_INFODataTable) As Boolean
        Dim Retval As Boolean = False
        Try
            Adapter.Fill(DatasetTableIn)

        Catch ex As Exception
            Retval = True
            Throw ex
        Finally
            ' The adapter is disposed here, but the cached field is not cleared, so the next call
            ' through Adapter gets the same instance back.
            Adapter.Dispose()
        End Try
        Return Retval
    End Function

    Public Shared Function Get_All() As ClientManager_DAL.ds_ClientManager.SYSTEM_INFODataTable
        Dim anSQRA As New ClientManager_DAL.ds_ClientManager.SYSTEM_INFODataTable
        Try
            anSQRA = Adapter.GetData
        Catch ex As Exception
            Throw ex
        Finally
            Adapter.Dispose()
        End Try
        Return anSQRA
    End Function

    ''' <summary>
    ''' Builds the filter from the integer, so 7 gives "Refno = 7", and passes it to the adapter's
    ''' SetWhereClause before fetching.
    ''' </summary>
    Public Shared Function GetBy_RefNO(ByVal Refno As Integer) As ClientManager_DAL.ds_ClientManager.SYSTEM_INFODataTable
        Dim WhereClause As New StringBuilder
        WhereClause.AppendFormat("Refno = {0}", Refno)

        Adapter.SetWhereClause(WhereClause.ToString)
        Dim anSQRA As New ClientManager_DAL.ds_ClientManager.SYSTEM_INFODataTable
        Try
            anSQRA = Adapter.GetData
        Catch ex As Exception
            Throw ex
        Finally
            Adapter.Dispose()
        End Try

        Return anSQRA
    End Function
#End Region

    ''' <summary>
    ''' Resolves five folders. A trailing backslash is added first, so C:\Data becomes C:\Data\ and
    ''' the default minutes folder becomes C:\Data\minutesDocuments; a null aPath throws at
    ''' EndsWith. For each of the first four folders, a value already saved under CoSec/Paths wins,
    ''' and an empty one is replaced by the default, which is saved for later runs. These four
    ''' defaults are not created on disk.
    ''' </summary>
    Public Shared Sub setSystemPaths(ByVal aPath As String)
        If Not aPath.EndsWith("\") Then aPath &= "\"
        fMinutesDocsPath = GetSetting("CoSec", "Paths", "minutesDocuments", "")
        If fMinutesDocsPath = "" Then
            SaveSetting("CoSec", "Paths", "minutesDocuments", aPath & "minutesDocuments")
            fMinutesDocsPath = aPath & "minutesDocuments"
        End If
        fMinutesTemplatesPath = GetSetting("CoSec", "Paths", "minutesTemplates", "")
        If fMinutesTemplatesPath = "" Then
            SaveSetting("CoSec", "Paths", "minutesTemplates", aPath & "minutesTemplates")
            fMinutesTemplatesPath = aPath & "minutesTemplates"
        End If

        fShareCertTemplatePath = GetSetting("CoSec", "Paths", "shareCertTemplates", "")
        If fShareCertTemplatePath = "" Then
            SaveSetting("CoSec", "Paths", "shareCertTemplates", aPath & "ShareCertificateTemplates")
            fShareCertTemplatePath = aPath & "ShareCertificateTemplates"
        End If

        fShareCertDocPath = GetSetting("CoSec", "Paths", "shareCertDocuments", "")
        If fShareCertDocPath = "" Then
            SaveSetting("CoSec", "Paths", "shareCertDocuments", aPath & "ShareCertificateDocuments")
            fShareCertDocPath = aPath & "ShareCertificateDocuments"
        End If

        ' The PDF folder is kept under a different section, Controls, and it is the only folder
        ' created on disk when defaulted. aPath already ends with a backslash here, so its
        ' emptiness check always passes and only an empty saved value triggers the default.
        fPDFDocumentsPath = GetSetting("COSEC", "Controls", "PDF", "")
        If String.IsNullOrEmpty(fPDFDocumentsPath) AndAlso Not String.IsNullOrEmpty(aPath) Then
            fPDFDocumentsPath = aPath & "PDF"
            If Not System.IO.Directory.Exists(fPDFDocumentsPath) Then System.IO.Directory.CreateDirectory(fPDFDocumentsPath)
            SaveSetting("COSEC", "Controls", "PDF", fPDFDocumentsPath)
        End If
    End Sub

    ''' <summary>
    ''' Copies the first SYSTEM_INFO row into the shared fields. Each null text column becomes an
    ''' empty string, so the properties never return DBNull. The address columns go into a fresh
    ''' Address that replaces fAgencyAddress as a whole.
    ''' </summary>
    Public Shared Sub setPracticeDetails()
        Dim sSQL As New System.Text.StringBuilder
        Dim oRow As DataRow
        Dim oAddress As New Address

        sSQL.Append("SELECT * FROM System_Info ")
        ' No parameters are passed, and only the first row returned is used.
        oRow = DAC_DAL.Dac.ExecuteFirstDataRow(sSQL.ToString, Nothing)

        If Not oRow.Item("company_name").Equals(DBNull.Value) Then
            fAgencyName = CType(oRow.Item("company_name"), String)
        Else
            fAgencyName = ""
        End If
        If Not oRow.Item("address1").Equals(DBNull.Value) Then
            oAddress.Premise = CType(oRow.Item("address1"), String)
        Else
            oAddress.Premise = ""
        End If

        If Not oRow.Item("address2").Equals(DBNull.Value) Then
            oAddress.Street = CType(oRow.Item("address2"), String)
        Else
            oAddress.Street = ""
        End If

        If Not oRow.Item("address3").Equals(DBNull.Value) Then
            oAddress.Town = CType(oRow.Item("address3"), String)
        Else
            oAddress.Town = ""
        End If

        If Not oRow.Item("address4").Equals(DBNull.Value) Then
            oAddress.County = CType(oRow.Item("address4"), String)
        Else
            oAddress.County = ""
        End If

        If Not oRow.Item("postcode").Equals(DBNull.Value) Then
            oAddress.Postcode = CType(oRow.Item("postcode"), String)
        Else
            oAddress.Postcode = ""
        End If

        If Not oRow.Item("telno").Equals(DBNull.Value) Then
            oAddress.Telephone = CType(oRow.Item("telno"), String)
        Else
            oAddress.Telephone = ""
        End If

        If Not oRow.Item("faxno").Equals(DBNull.Value) Then
            oAddress.Fax = CType(oRow.Item("faxno"), String)
        Else
            oAddress.Fax = ""
        End If

        If Not oRow.Item("e-mail").Equals(DBNull.Value) Then
            oAddress.Email = CType(oRow.Item("e-mail"), String)
        Else
            oAddress.Email = ""
        End If

        '' as yet unused!
        oAddress.Mobile = ""
        oAddress.Country = ""
        oAddress.Contact = ""

        fAgencyAddress = oAddress

        If Not oRow.Item("signingname").Equals(DBNull.Value) Then
            fAgencySignature1 = CType(oRow.Item("signingname"), String)
        Else
            fAgencySignature1 = ""
        End If
        If Not oRow.Item("signingname2").Equals(DBNull.Value) Then
            fAgencySignature2 = CType(oRow.Item("signingname2"), String)
        Else
            fAgencySignature2 = ""
        End If
        If Not oRow.Item("signingname3").Equals(DBNull.Value) Then
            fAgencySignature3 = CType(oRow.Item("signingname3"), String)
        Else
            fAgencySignature3 = ""
        End If
        If Not oRow.Item("signingname4").Equals(DBNull.Value) Then
            fAgencySignature4 = CType(oRow.Item("signingname4"), String)
        Else
            fAgencySignature4 = ""
        End If
        If Not oRow.Item("signingname5").Equals(DBNull.Value) Then
            fAgencySignature5 = CType(oRow.Item("signingname5"), String)
        Else
            fAgencySignature5 = ""
        End If
        If Not oRow.Item("signingname5").Equals(DBNull.Value) Then
            fAgencySignature5 = CType(oRow.Item("signingname5"), String)
        Else
            fAgencySignature5 = ""
        End If

        If Not oRow.Item("BuildNumber").Equals(DBNull.Value) Then
            flCurrentBuild = CType(oRow.Item("BuildNumber"), Long)
        Else
            flCurrentBuild = 1
        End If

        If Not oRow.Item("PromptUpdate").Equals(DBNull.Value) Then
            ' setUpdatePrompt writes only 0 or 2.
            fUpdatePrompt = CType(oRow.Item("PromptUpdate"), Long)
        Else
            ' Assigning True to a Long stores -1 under VB conversion rules, which PromptUpdate
            ' treats as automatic checking, the same meaning as the 0 that setUpdatePrompt writes
            ' for True.
            fUpdatePrompt = True
        End If


    End Sub

    ''' <summary>
    ''' Find the setting with regard to Timesheet Start and End Time columns
    ''' </summary>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Shared Function getTimesheetStartEndTimeColumns() As Boolean
        ' Returns False both when SYSTEM_INFO has no rows and when the column is null; otherwise
        ' the first row's value is converted to Boolean. IIf evaluates both branches before
        ' choosing, which has no side effects here.
        Dim ReturnVal As Boolean = False, oClass As New System_InfoBLL, sSQL As String = String.Empty
        Dim dtTemp As DataTable, drTemp As DataRow

        Try
            sSQL = "SELECT TimeSheetStartEndTimeColumns FROM SYSTEM_INFO"
            dtTemp = DAC_DAL.Dac.ExecuteDataTable(sSQL)
            If dtTemp.Rows.Count <> 0 Then
                drTemp = dtTemp.Rows(0)
                ReturnVal = IIf(drTemp.Item("TimeSheetStartEndTimeColumns").Equals(DBNull.Value), False, drTemp.Item("TimeSheetStartEndTimeColumns"))
            End If
        Catch ex As Exception
            Throw ex
        End Try

        Return ReturnVal
    End Function

    ''' <summary>
    ''' Set setting regarding on whether or not to show the Timesheet Start and End Time columns (string type) on the Timesheet screen
    ''' Default is False.
    ''' </summary>
    ''' <param name="Value">Whether or not the user would like to show the Timesheet Start and End Time columns</param>
    ''' <returns>0 - Failure1 - Success</returns>
    ''' <remarks></remarks>
    Public Shared Function setTimesheetStartEndTimeColumns(ByVal Value As Boolean) As Boolean
        Dim SQL As New StringBuilder, ReturnVal As Boolean = False

        Try
            ' The Boolean is formatted into the SQL text as True or False, and with no WHERE
            ' clause every SYSTEM_INFO row is updated. The method returns True or throws.
            SQL.AppendFormat("UPDATE SYSTEM_INFO SET TimeSheetStartEndTimeColumns = {0}", Value)
            DAC_DAL.Dac.ExecNonQuery(SQL.ToString)
            ReturnVal = True
        Catch ex As Exception
            Throw ex
        End Try

        Return ReturnVal

    End Function

    ''' <summary>
    ''' Stores the flag inverted as a number: False writes 2 (manual checking only) and True writes
    ''' 0. The cached fUpdatePrompt changes only after the UPDATE succeeds, so a failed write leaves
    ''' the cache matching the database.
    ''' </summary>
    Public Shared Function setUpdatePrompt(ByVal Value As Boolean) As Boolean
        Dim SQL As New StringBuilder, ReturnVal As Boolean = False
        Dim ivalue As Integer = 0
        If Value = False Then
            ivalue = 2
        Else
            ivalue = 0
        End If
        Try
            SQL.AppendFormat("UPDATE SYSTEM_INFO SET Promptupdate = {0}", ivalue)
            DAC_DAL.Dac.ExecNonQuery(SQL.ToString)
            fUpdatePrompt = ivalue
            ReturnVal = True
        Catch ex As Exception
            Throw ex
        End Try

        Return ReturnVal

    End Function


    ''' <summary>
    ''' Returns the default date used for the Working Week (it used to be the first Monday in each year as a default in PROD). 
    ''' The date value that this function returns can be modified through setDefaultDateWorkingWeek. 
    ''' See ESR 1560 for more information.
    ''' </summary>
    ''' <returns>Returns the default date for the Working Week</returns>
    ''' <remarks></remarks>
    Public Shared Function GetDefaultDateWorkingWeek() As Date
        ' When SYSTEM_INFO has no rows, ReturnVal is never assigned and the default Date value,
        ' Date.MinValue, is returned.
        Dim sSQL As String = String.Empty, ReturnVal As Date
        Dim dtTemp As DataTable, drTemp As DataRow

        Try
            sSQL = "SELECT default_date_working_week FROM SYSTEM_INFO"
            dtTemp = DAC_DAL.Dac.ExecuteDataTable(sSQL)
            If dtTemp.Rows.Count <> 0 Then
                drTemp = dtTemp.Rows(0)
                'default value = 01 mar 2015
                ReturnVal = IIf(drTemp.Item("default_date_working_week").Equals(DBNull.Value), New Date(2015, 3, 1), drTemp.Item("default_date_working_week"))
            End If
        Catch ex As Exception
            Throw ex
        End Try

        Return ReturnVal
    End Function

    ''' <summary>
    ''' Returns the default date used for the Working Week
    ''' It sets a value based on user selection (from a spin button) for the start date to be used in working weeks
    ''' </summary>
    ''' <param name="dtValue">User entered date value</param>
    ''' <remarks>Sets the default date used for the Working Week based on the start date the user selected</remarks>
    Public Shared Sub SetDefaultDateWorkingWeek(ByVal dtValue As Date)
        Dim SQL As New StringBuilder

        Try
            ' The date is embedded as text from ToShortDateString, whose pattern follows the
            ' current culture, and the SQL's cdate call parses it back; every row is updated.
            SQL.AppendFormat("UPDATE SYSTEM_INFO SET default_date_working_week = cdate('" & dtValue.ToShortDateString & "')")
            DAC_DAL.Dac.ExecNonQuery(SQL.ToString)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' When called from the fSetup initializer, fSetup still holds its default False, so
    ''' setPracticeDetails runs. Both branches return True, so fSetup ends up True.
    ''' </summary>
    Private Shared Function SET_UP() As Boolean
        Dim ReturnVal As Boolean = False
        If fSetup Then
            ''already run!
            ReturnVal = True
        Else
            setPracticeDetails()
            ReturnVal = True
        End If
        Return ReturnVal
    End Function
    ''' <summary>
    ''' The results come back through the two ByRef flags, and NzBoolean is given False as the
    ''' fallback for each. The Object return is bRet, which is never assigned, so it is always a
    ''' boxed False. Rows(0) is read whenever a table comes back, so that table must hold at least
    ''' one row.
    ''' </summary>
    Public Shared Function Get_Agreement_Accept_Flag(ByRef bAgreement As Boolean, ByRef bTelerik As Boolean) As Object
        Dim bRet As Boolean
        Dim sSQL As String = "SELECT [AgreementCS],[Telerik] FROM [SYSTEM_INFO]"
        Dim oDt As DataTable
        Dim oDr As DataRow
        Try
            oDt = DAC_DAL.Dac.ExecDataTable(sSQL)
            If oDt IsNot Nothing Then
                oDr = oDt.Rows(0)
                bAgreement = GlobalFunctions.NzBoolean(oDr.Item("AgreementCS"), False)
                bTelerik = GlobalFunctions.NzBoolean(oDr.Item("Telerik"), False)
            End If
        Catch ex As Exception
            ' A bare Throw rethrows the original exception with its stack trace intact.
            Throw
        Finally
            oDt = Nothing
            oDr = Nothing
        End Try
        Return bRet
    End Function
    ''' <summary>
    ''' Writes the flag to every SYSTEM_INFO row through a parameter and returns True, or lets the
    ''' exception propagate to the caller.
    ''' </summary>
    Public Shared Function Set_Agreement_Accept_Flag(ByVal pValue As Boolean) As Boolean
        Dim bRet As Boolean = False
        Dim aParams(0) As Common.DbParameter

        Try
            Dim str As String = "UPDATE [SYSTEM_INFO] SET [AgreementCS] = @AG"
            aParams(0) = DAC_DAL.Dac.Parameter("@AG", pValue)
            DAC_DAL.Dac.ExecNonQueryParam(str, aParams)
            bRet = True
        Catch ex As Exception
            bRet = False
            Throw
        End Try
        Return bRet

    End Function

    Public Shared Function Set_Telerik_Accept_Flag(ByVal pValue As Boolean) As Boolean
        Dim bRet As Boolean = False
        Dim aParams(0) As Common.DbParameter

        Try
            Dim str As String = "UPDATE [SYSTEM_INFO] SET [Telerik] = @AG"
            aParams(0) = DAC_DAL.Dac.Parameter("@AG", pValue)
            DAC_DAL.Dac.ExecNonQueryParam(str, aParams)
            bRet = True
        Catch ex As Exception
            bRet = False
            Throw
        End Try
        Return bRet
    End Function
End Class
