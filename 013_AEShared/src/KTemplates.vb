' Resolves and persists the folders used for document templates and generated documents for one
' company. The constructor stores the settings and company, then fills the master,
' company-specific and output paths by calling the overridden getters. Those getters read an INI
' file in the Windows folder, derive folders beside the linked data file, or query the sys_Company
' table. The base class keeps the paths and marks itself dirty when a setter changes one. Save
' writes only the output path back to sys_Company, while WriteSpecificTemplatePath stores the
' specific path separately in a Company.ini file.
Imports System.IO
Imports QuameRia

Public Class PayrollTemplatesContext
    Inherits absTemplates
    ''' <summary>
    ''' m_Comms and m_Company are assigned first because each getter below reads them; the paths go
    ''' straight into the fields, so loading them leaves m_Dirty False.
    ''' </summary>
    Sub New(pComms As absApplicationSettings, pCompany As absCompany)
        m_Comms = pComms
        m_Company = pCompany
        m_MasterPath = GetMasterTemplatePath()
        m_SpecificPath = GetSpecificTemplatePath()
        m_OutputPath = GetOutputPath()
    End Sub

    ''' <summary>
    ''' Reads DataPath from the Controls section of a fixed INI file in the Windows folder and adds
    ''' a trailing backslash when the value is non-blank, e.g. "D:\Data" becomes "D:\Data\"; a
    ''' missing value gives an empty string.
    ''' </summary>
    Private Function GetGeneralDataPath() As String
        Dim oPaths As String = String.Empty
        Dim oIniFile As New INIFile(Environment.GetFolderPath(Environment.SpecialFolder.Windows) & "\LANVIRIA PAYROLL.INI")
        oPaths = oIniFile.GetString("Controls", "DataPath", "")

        If Not String.IsNullOrEmpty(oPaths.Trim) Then
            If Not oPaths.EndsWith("\") Then oPaths &= "\"
        End If
        Return oPaths
    End Function


    Protected Overrides Function GetSpecificTemplatePath() As String
        'find the company path specific to the templates

        Dim TemplatesPath As String = String.Empty
        ' InStrRev gives the 1-based position of the last backslash, so Substring(0, n) keeps the
        ' folder with its backslash: for "C:\Data\co.mdb" n is 8, giving "C:\Data\" and then
        ' "C:\Data\Templates\". A path with no backslash yields an empty result.
        Dim obraceIndex As Int64 = InStrRev(m_Comms.LinkedDataPath, "\")
        If obraceIndex > 0 Then
            TemplatesPath = m_Comms.LinkedDataPath.Substring(0, CInt(obraceIndex)) & "Templates" & "\"
            Trytocreatepath(TemplatesPath)
        End If

        Return TemplatesPath

    End Function

    Protected Overrides Function WriteSpecificTemplatePath() As Boolean
        WriteSpecificTemplatePath = False

        Dim sPath As String = GetGeneralDataPath()
        Try
            ' With no data path in the INI nothing is written and False is returned.
            If sPath <> "" Then
                Dim oIni As New INIFile(sPath & "Company.ini")
                ' The company name is the INI section, so each company keeps its own
                ' SpecificTemplatePath key in the shared Company.ini.
                oIni.WriteString(m_Company.CompanyName, "SpecificTemplatePath", SpecificPath)
                WriteSpecificTemplatePath = True
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Private Function GetNewDocPath() As String
        GetNewDocPath = String.Empty
        Dim obraceIndex As Int64 = InStrRev(m_Comms.LinkedDataPath, "\")
        If obraceIndex > 0 Then
            GetNewDocPath = m_Comms.LinkedDataPath.Substring(0, CInt(obraceIndex)) & "DOCUMENTS" & "\"
            Trytocreatepath(GetNewDocPath)
        End If

    End Function

    Protected Overrides Function GetOutputPath() As String
        GetOutputPath = String.Empty
        Dim oTable As DataTable = Nothing
        Dim oRow As DataRow = Nothing
        Try
            Dac.DataPath = m_Comms.LinkedDataPath
            oTable = Dac.ExecDataTable("SELECT DOCXSAVELOCATION FROM sys_Company")
            ' Only the first row of sys_Company is read; a non-zero row count converts to True.
            If oTable.Rows.Count Then
                oRow = oTable.Rows(0)
                GetOutputPath = CStr(IIf(oRow("DOCXSAVELOCATION").Equals(System.DBNull.Value), "", oRow("DOCXSAVELOCATION")))
            End If

            ' A null or empty stored location falls back to a DOCUMENTS folder beside the linked
            ' data file, created if missing, using the same backslash rule as
            ' GetSpecificTemplatePath.
            If GetOutputPath = "" Then
                GetOutputPath = GetNewDocPath()
            End If

            oTable = Nothing
            oRow = Nothing
        Catch ex As Exception
            Throw ex
        End Try

    End Function


    Protected Overrides Function WriteOutputPath() As Boolean
        WriteOutputPath = False
        Try
            Dac.DataPath = m_Comms.LinkedDataPath
            Dim prms(0) As Data.Common.DbParameter
            prms(0) = Dac.Parameter("@OutputPath", m_OutputPath)
            ' The UPDATE has no WHERE clause, so every row of sys_Company receives the path; the
            ' affected-row count converted to Boolean is True when at least one row changed.
            WriteOutputPath = CBool(Dac.ExecNonQueryParam("UPDATE sys_Company SET " _
                                               & "DOCXSAVELOCATION = @OutputPath", prms))
        Catch ex As Exception
            Throw ex
        End Try
    End Function


    Public Overrides Function Save() As Boolean
        Save = False
        ' Only the output path is persisted here, whether or not IsDirty is set.
        Save = WriteOutputPath()
    End Function

    Protected Overrides Function GetMasterTemplatePath() As String
        Dim sUserDataFolder As String = String.Empty
        GetMasterTemplatePath = ""

        ' If the INI has no data path, the result is the relative path "Templates\".
        Dim sPath As String = GetGeneralDataPath()
        Trytocreatepath(sPath & "Templates\")
        GetMasterTemplatePath = sPath & "Templates\"

    End Function

    ''' <summary>
    ''' Creation errors are swallowed, so callers still receive the path even when the folder could
    ''' not be made.
    ''' </summary>
    Private Sub Trytocreatepath(sPath As String)
        If Not IO.Directory.Exists(sPath) Then

            Try
                IO.Directory.CreateDirectory(sPath)

            Catch ex As Exception
            End Try
        End If
    End Sub


End Class

Public MustInherit Class absTemplates

    Protected m_Comms As absApplicationSettings
    Protected m_MasterPath As String = String.Empty
    Protected m_SpecificPath As String = String.Empty
    Protected m_OutputPath As String = String.Empty
    ''' <summary>
    ''' Set by any property setter that changes a path; nothing in this class clears it.
    ''' </summary>
    Protected m_Dirty As Boolean = False
    Protected m_Company As absCompany
    Protected MustOverride Function GetMasterTemplatePath() As String
    Protected MustOverride Function GetSpecificTemplatePath() As String
    Protected MustOverride Function WriteSpecificTemplatePath() As Boolean
    Protected MustOverride Function GetOutputPath() As String
    Protected MustOverride Function WriteOutputPath() As Boolean
    Public MustOverride Function Save() As Boolean

    Public Property ApplicationSettings() As absApplicationSettings
        Get
            Return m_Comms
        End Get
        Set(value As absApplicationSettings)
            m_Comms = value
        End Set
    End Property

    Public Property MasterPath() As String

        Get
            MasterPath = m_MasterPath
        End Get

        Set(Path As String)
            ' The comparison ignores case, so assigning the same path in different case neither
            ' replaces it nor marks the object dirty.
            If m_MasterPath.ToLower <> Path.ToLower Then
                m_MasterPath = Path
                m_Dirty = True
            End If

        End Set

    End Property

    Public Property OutputPath() As String
        Get
            OutputPath = m_OutputPath
        End Get

        Set(Path As String)
            ' Same case-insensitive change check as MasterPath.
            If m_OutputPath.ToLower <> Path.ToLower Then
                m_OutputPath = Path
                m_Dirty = True
            End If
        End Set

    End Property


    Public Property SpecificPath() As String

        Get
            SpecificPath = m_SpecificPath
        End Get

        Set(Path As String)
            ' Same case-insensitive change check as MasterPath.
            If m_SpecificPath.ToLower <> Path.ToLower Then
                m_SpecificPath = Path
                m_Dirty = True
            End If
        End Set

    End Property

    Protected ReadOnly Property IsDirty() As Boolean
        Get
            IsDirty = m_Dirty
        End Get

    End Property


End Class
