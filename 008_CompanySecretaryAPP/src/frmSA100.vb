' Runs a dialog that creates a personal tax (SA100) record for one client and year, then registers
' a matching job service. The caller sets RefNo and shows the form; loading fills the year list,
' and either Save or Defer records whether to start the service now and calls Finish. Finish runs
' PartCreate and closes with OK. The caller then reads GUID, ServiceRefNo and StartServiceNow,
' where ServiceRefNo is 0 if nothing was created.
Imports ClientManager_BLL

Public Class frmSA100
    Private m_Refno As Long
    ''' <summary>
    ''' Stays "N/A" unless the tax record saves, because only a successful save replaces it with the
    ''' new REPID.
    ''' </summary>
    Private m_NewGUID As String = "N/A"
    Private m_Assesment As String = "100"
    Private m_ServiceRefno As Long
    Private m_StartNow As Boolean


    ''' <summary>
    ''' Must be set before Save or Defer is clicked, since PartCreate loads and saves client data
    ''' with this value.
    ''' </summary>
    Public Property RefNo() As Long
        Get
            Return m_Refno
        End Get
        Set(ByVal value As Long)
            m_Refno = value
        End Set
    End Property

    Public ReadOnly Property GUID() As String
        Get
            Return m_NewGUID
        End Get
    End Property

    Public ReadOnly Property ServiceRefNo() As Long
        Get
            Return m_ServiceRefno
        End Get
    End Property

    ''' <summary>
    ''' True after Save and false after Defer. It is set before Finish runs, so it holds even when
    ''' creation fails.
    ''' </summary>
    Public ReadOnly Property StartServiceNow() As Boolean
        Get
            Return m_StartNow
        End Get
    End Property

#Region " Form Management & Initialisation "
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Icon = My.Resources.PracticeManager
    End Sub

    Private Sub frmSA100_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Init()

    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

    Private Sub Init()
        PopulateCombos()
        ' Deferring is only offered when CM_License.Active is true; otherwise Save is the only way
        ' to finish.
        btn_Defer.Visible = CM_License.Active

    End Sub

    Private Sub PopulateCombos()
        Dim dtYEar As New DataTable
        Dim dcYEAR As New DataColumn
        dcYEAR.ColumnName = "Year"
        dcYEAR.DataType = GetType(System.Int32)
        dtYEar.Columns.Add(dcYEAR)

        ' The list spans 2008 to TAXVersion + 1 inclusive, so a TAXVersion of 2020 gives 14 rows,
        ' 2008 to 2021.
        For intYEar As Long = 2008 To clsClientM.TAXVersion + 1
            dtYEar.Rows.Add(intYEar)
        Next
        Dim rowAdjustment As Integer = GetDefaultYearRowAdjustment()
        With cbo_Year
            .DataSource = dtYEar
            .ValueMember = "Year"
            .DisplayMember = "Year"
            ' Counts back from the end of the list. With 14 rows and an adjustment of 2, index 12
            ' selects 2020.
            .SelectedIndex = dtYEar.Rows.Count - rowAdjustment
        End With

    End Sub

#End Region


    ''' <summary>
    ''' Returns the refno from AddServiceNEW, or 0 when validation, the license check or the save
    ''' fails.
    ''' </summary>
    Private Function PartCreate() As Long
        PartCreate = 0
        Dim objTaxPersonal As New ClientManager_BLL.clsProgramTAX
        Dim objClientStore As New ClientManager_BLL.ClientStoreBLL
        Dim objContacts As New ClientManager_BLL.ContactBLL

        Dim objJobManager As JobStages.JobStage
        objJobManager = New JobStages.JobStage


        Dim strNewName As String = ""
        Dim strClientName As String = ""
        Dim lngLicenseLimit As Long
        Dim blnLimitReached As Boolean

        objTaxPersonal.SetClientData(m_Refno)
        If objTaxPersonal.ValidationOfTRN1Params Then
            objTaxPersonal.Assessment = m_Assesment
            If clsClientM.CheckLicense(objTaxPersonal, lngLicenseLimit, blnLimitReached, "", False) Then

                With objTaxPersonal
                    ' The period comes from the combo's display text, so it is the selected year.
                    .Period = cbo_Year.Text
                    .Status = 0
                    If .Save(m_Refno, "") Then
                        strNewName = .Period
                        ' REPID is read only after Save succeeds, so the caller sees a GUID only
                        ' for a saved record.
                        m_NewGUID = .REPID

                        objClientStore.UpdateGUID(m_Refno, "GUIDTAX", m_NewGUID)
                        Dim _OtherGUIDs As New ClientManager_BLL.clsOTHERGUIDs
                        _OtherGUIDs = objClientStore.getClientGUIDValues(m_Refno, False)
                        ' Tables that held the old REPID are repointed to the new GUID, together
                        ' with the client's other stored GUIDs.
                        clsReflection.UpdateTablesContainingGUIDs(m_NewGUID, "GUIDASSTAX", "GUIDTAX", objTaxPersonal.OldREPID, _
                        _OtherGUIDs.AP, _OtherGUIDs.CT, _OtherGUIDs.Pay, _OtherGUIDs.Trusts, _OtherGUIDs.P11D, m_Refno.ToString())
                        _OtherGUIDs = Nothing


                        ' The job databases are opened only around AddServiceNEW and closed
                        ' straight after it.
                        objJobManager.OpenDBs()
                        PartCreate = objJobManager.AddServiceNEW("SA100", m_NewGUID, strNewName)
                        objJobManager.CloseDBs()
                    End If
                End With
            Else
                If blnLimitReached Then
                    ' The limit dialog appears only when the limit is 0; any other reached limit
                    ' shows nothing here.
                    If lngLicenseLimit = 0 Then
                        Dim frmLimit As New frmLicenseLimitReached
                        frmLimit.Product = "Personal Tax"
                        frmLimit.ShowDialog()
                        frmLimit.Dispose()
                    End If

                Else
                    MsgBox("Personal Tax is not registered")
                End If
            End If
        Else
            MessageBox.Show(objTaxPersonal.ErrorMessage, "Tax Database", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        objJobManager = Nothing
        objTaxPersonal = Nothing

    End Function

    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        m_StartNow = True
        Finish()
    End Sub

    Private Sub Finish()
        m_ServiceRefno = PartCreate()
        ' OK is set even when PartCreate returned 0, so the result alone does not show success.
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub btn_Defer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Defer.Click
        m_StartNow = False
        Finish()
    End Sub
End Class
