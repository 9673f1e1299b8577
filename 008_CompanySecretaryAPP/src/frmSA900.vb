' A dialog that picks a tax year for the client set in RefNo, then creates a trust tax return
' record, links its new GUID into the related tables and adds an SA900 job service. Loading calls
' Init, which fills the year combo and shows the Defer button only when CM_License is active. Save
' and Defer both call Finish, differing only in the StartServiceNow flag they set. Finish runs
' PartCreate, keeps its result as ServiceRefNo, sets DialogResult to OK and closes. The caller
' must set RefNo before showing the form and reads GUID, ServiceRefNo and StartServiceNow
' afterwards.
#Region "Imports"

Imports ClientManager_BLL
Imports ClientManager_BLL.clsClientM
Imports CompanySecretary_APP.ModGlobal
#End Region

Public Class frmSA900

#Region "Private/Public variables"

    Private m_Refno As Long

    ''' <summary>
    ''' Stays "N/A" unless the tax record is saved, so a caller reading GUID after a refused or
    ''' failed creation gets "N/A".
    ''' </summary>
    Private m_NewGUID As String = "N/A"

    ''' <summary>
    ''' Assessment code given to the tax object after validation and before the license check.
    ''' </summary>
    Private m_Assesment As String = "900"

    Private m_ServiceRefNo As Long = 0
    ''' <summary>
    ''' True for Save and False for Defer; the form itself does nothing else with it.
    ''' </summary>
    Private m_StartNow As Boolean = False

#End Region

#Region "Constructor"

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.Icon = My.Resources.PracticeManager

    End Sub

#End Region

#Region "Properties"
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

    Public ReadOnly Property ServiceRefNo() As Long       '19176
        Get
            Return m_ServiceRefNo
        End Get
    End Property

    Public ReadOnly Property StartServiceNow() As Boolean
        Get
            Return m_StartNow
        End Get
    End Property
#End Region

#Region "Private Methods"
    Private Sub frmSA900_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Init()
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

    Private Sub Init()

        Call PopulateCombos()

        btn_Defer.Visible = CM_License.Active

    End Sub
  
    Private Sub PopulateCombos()
        ' populates the "Year" combo

        'using the linkdata.GETTrustTaxYear returns a string - this cant be used
        'so instead calculate the year

        Dim dt As New DataTable
        Dim col As DataColumn

        col = New DataColumn
        col.ColumnName = "Year"                           'Column name of combo
        col.DataType = GetType(System.Int32)
        dt.Columns.Add(col)

        ' Rows run from 2009 to TAXVersion + 1, so a TAXVersion of 2023 gives 2009 to 2024, which
        ' is 16 rows.
        Dim cYear As Integer = 2009
        Dim mYear As Integer = clsClientM.TAXVersion + 1

        For y As Integer = cYear To mYear
            dt.Rows.Add(New Object() {y})
        Next

        Dim myRowAdjust As Integer = ModGlobal.GetDefaultYearRowAdjustment()

        With cbo_Year
            .DataSource = dt
            .ValueMember = "Year"
            .DisplayMember = "Year"
            ' Counts back from the last row, so with 16 rows and an adjustment of 2 index 14 is
            ' selected, which is 2023.
            .SelectedIndex = dt.Rows.Count - myRowAdjust

        End With

    End Sub

    Private Function PartCreate() As Long    '19176
        ' lets create a new service if exists
        ' if the service does not exists then Create one
        ' an add the service 

        Dim ReturnValue As Long = 0

        Dim objTRN1 As New clsProgramTAX
        Dim cBLL As New ClientManager_BLL.ClientStoreBLL
        Dim CONBLL As New ClientManager_BLL.ContactBLL
        Dim objJobStage As New JobStages.JobStage

        objTRN1.SetClientData(m_Refno)

        Dim Period As String
        Dim RemainingLicenses As Long
        Dim IsRegistered As Boolean

        ' Nothing is saved when validation fails; the object's error message is shown and the
        ' result stays 0.
        If objTRN1.ValidationOfTTRN1Params = True Then
            objTRN1.Assessment = m_Assesment

            ' When the check fails, the branch below uses RemainingLicenses and IsRegistered,
            ' which were passed to CheckLicense, to choose a message.
            If CheckLicense(objTRN1, RemainingLicenses, IsRegistered, "", False) Then
                With objTRN1
                    ' The period saved is the combo's display text, not its bound value.
                    .Period = cbo_Year.Text
                    .Status = ClientManager_BLL.BLLCommonVariables.enumStatus.InProgress
                    If .Save(m_Refno) Then
                        Period = .Period
                        ' REPID is only read after a successful Save, and that value becomes the
                        ' GUID stored on the client under GUIDTRUSTS.
                        m_NewGUID = .REPID
                        cBLL.UpdateGUID(m_Refno, "GUIDTRUSTS", m_NewGUID)

                        ' Now update all the tables containing this GUID
                        Dim dr As New clsOTHERGUIDs
                        dr = cBLL.getClientGUIDValues(m_Refno, False)
                        ' Passes the new GUID, the client's other GUID values and OldREPID so that
                        ' tables still holding the old value can be updated.
                        ClientManager_BLL.clsReflection.UpdateTablesContainingGUIDs(m_NewGUID, _
                                                                  "GUIDASSTRUSTS", "GUIDTRUSTS", _
                                                                  dr.TAX, dr.AP, dr.CT, dr.Pay, _
                                                                  objTRN1.OldREPID, dr.P11D, _
                                                                  m_Refno.ToString)
                        dr = Nothing

                        ' The job stage databases are open only around AddServiceNEW, whose return
                        ' value is the service reference number.
                        objJobStage.OpenDBs()

                        ReturnValue = objJobStage.AddServiceNEW("SA900", m_NewGUID, Period)

                        objJobStage.CloseDBs()
                    End If

                End With
            Else

                ' When registered with licenses still remaining, no message is shown.
                If IsRegistered Then
                    If RemainingLicenses = 0 Then
                        Dim frm As New frmLicenseLimitReached
                        frm.Product = "Trust Tax"
                        frm.ShowDialog() : frm.Dispose()
                    End If
                Else
                    MsgBox("Trust Tax is not registered")
                End If


            End If

        Else
            MessageBox.Show(objTRN1.ErrorMessage, "Validation", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If

        objJobStage = Nothing
        objTRN1 = Nothing

        ' 0 whenever validation, the license check or Save fails.
        Return ReturnValue

    End Function

    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        m_StartNow = True
        Finish()
    End Sub

    Private Sub btn_Defer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Defer.Click
        m_StartNow = False
        Finish()
    End Sub

    Private Sub Finish()
        ' DialogResult is set to OK even when PartCreate returns 0.
        m_ServiceRefNo = Me.PartCreate
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

#End Region

End Class
