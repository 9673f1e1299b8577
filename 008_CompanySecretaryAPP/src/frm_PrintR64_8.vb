''' <summary>
''' Dialog that fills its controls from the client, agency and system details the caller supplies,
''' builds an R64_8Form object for that client, and on OK validates the screen, copies it back into
''' the object, saves it and opens the report r64-8withdata.rpt for that client. The caller must set
''' ClientDetail before showing the form, because Load creates R64_8Form from ClientDetail.Refno and
''' every later step reads ClientDetail.ClientType. The client type, compared in lower case, decides
''' which address is shown, which panels are visible and where they sit, and which check box
''' TaxReturn maps to. UpdateView and SaveView copy the same fields in opposite directions between
''' the controls and R64_8Form. DisplayErrorMessages and ClearErrorMessages work on the same
''' controls through ErrorProvider1.
''' </summary>
Public Class frm_PrintR64_8
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' True only while the Load handler is filling the controls from the client and the R64_8Form.
  ''' </summary>
  Private bLoading As Boolean

  Public Property ClientRefNo() As Long
  ''' <summary>
  ''' When ClientDetail is set, Load replaces this with a new object for ClientDetail.Refno, so
  ''' anything the caller assigns here beforehand is dropped.
  ''' </summary>
  Public Property R64_8Form() As ClientManager_BLL.R64_8Form
  Public Property AgencyDetail() As ClientManager_BLL.Presenter_BO
  Public Property ClientDetail() As ClientManager_BLL.IClient
  Public Property SystemDetail() As ClientManager_BLL.System_InfoBLL

  ''' <summary>
  ''' Clears old error icons and validates again. If a field is missing, the user is asked whether
  ''' to go on: OK proceeds, and Cancel keeps the dialog open with the icons showing. Proceeding
  ''' copies the controls into R64_8Form before Save, so the saved object matches the screen.
  ''' </summary>
  Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

    ClearErrorMessages()

    Dim iDialogResult As Integer

    Dim bCanClose As Boolean

    ' DisplayErrorMessages both sets the icons and returns True when any required field is empty.
    If DisplayErrorMessages() Then
      iDialogResult = MessageBox.Show("There are some missing lines. Do you want to continue?", "64-8 Form", MessageBoxButtons.OKCancel)
    Else
      iDialogResult = DialogResult.OK
    End If

    ' Reached with OK either from the message box or from the direct assignment when nothing was
    ' missing. Cancelling the message box leaves bCanClose False, so the form stays open for
    ' corrections.
    If iDialogResult = DialogResult.OK Then
      SaveView()
      Try
        R64_8Form.Save()

        Dim sCriteria As String
        ' The selection formula limits the report to one client. For example, refno 1042 gives
        ' "{clientstore.refno} = 1042". The value comes from R64_8Form.ClientRefno, which Load set
        ' from ClientDetail.Refno, and not from the ClientRefNo property.
        sCriteria = "{clientstore.refno} = " & R64_8Form.ClientRefno.ToString
        Dim voClientReport As New clsViewReport
        voClientReport.GenerateReportToView("r64-8withdata.rpt", sCriteria)
      Catch ex As Exception
        ' A failure in Save or in the report is shown as a message and the dialog stays open,
        ' so the caller does not get OK.
        MessageBox.Show(ex.Message)
        Exit Sub
      End Try


      ' Reached only if both Save and the report call returned without throwing.
      bCanClose = True
    Else
      bCanClose = False
    End If

    If bCanClose Then
      DialogResult = System.Windows.Forms.DialogResult.OK
      Me.Close()
    End If

  End Sub

  ''' <summary>
  ''' Closes without SaveView or Save, so no edits reach R64_8Form.
  ''' </summary>
  Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click

    DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.Close()
  End Sub

  ''' <summary>
  ''' First fills the client, agent and address boxes. It then seeds R64_8Form, loads its stored
  ''' values with GetDetails, lays out the panels and sets captions. Last, UpdateView copies
  ''' R64_8Form onto the controls, so whatever the object holds after GetDetails overwrites the
  ''' values placed earlier.
  ''' </summary>
  Private Sub frm_PrintR64_8_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    bLoading = True

    If ClientDetail IsNot Nothing Then
      tb_BusinessName.Text = ClientDetail.ClientName

      Dim sUTR As String
      ' A UTR that begins with three underscores is shown as blank. For example, "___" gives "".
      ' The same cleaned value is later copied into the company UTR box for company-like types.
      If Microsoft.VisualBasic.Left(ClientDetail.UTR, 3) = "___" Then
        sUTR = ""
      Else
        sUTR = ClientDetail.UTR
      End If

      tb_UTR.Text = sUTR

      tb_CompanyRegNo.Text = ClientDetail.RegisteredNumber

      Dim voAddress As ClientManager_BLL.Address

      ' Companies, partnerships, LLPs, "other" and incorporated charities use the registered
      ' office address and fill the company UTR box. Every other type, including unknown ones,
      ' uses the business address under a label that depends on the type.
      Select Case ClientDetail.ClientType.ToLower
        Case "company limited by shares", "company limited by guarantee", "other", "partnership", "llp"
          voAddress = ClientDetail.RegisteredOfficeAddress
          tb_CompanyUTR.Text = sUTR
          lbl_AddressType.Text = "Registered office address"
          tb_ContactName.Text = ClientDetail.RegisteredOfficeAddress.Contact
        Case "charity incorporated"
          voAddress = ClientDetail.RegisteredOfficeAddress
          tb_CompanyUTR.Text = sUTR
          lbl_AddressType.Text = "Registered office address"
          tb_ContactName.Text = ClientDetail.RegisteredOfficeAddress.Contact
        Case "charity unincorporated"
          lbl_AddressType.Text = "Principal address"
          voAddress = ClientDetail.BusinessAddress
          tb_ContactName.Text = ClientDetail.BusinessAddress.Contact
        Case "trust"
          lbl_AddressType.Text = "Business address"
          voAddress = ClientDetail.BusinessAddress
          tb_ContactName.Text = ClientDetail.BusinessAddress.Contact
        Case "charitable trust"
          lbl_AddressType.Text = "Pricipal address"
          voAddress = ClientDetail.BusinessAddress
          tb_ContactName.Text = ClientDetail.BusinessAddress.Contact
        Case Else
          lbl_AddressType.Text = "Home address"
          voAddress = ClientDetail.BusinessAddress
          tb_ContactName.Text = ClientDetail.BusinessAddress.Contact
      End Select

      ' Every branch above, including Case Else, assigns voAddress, so it is always set here.
      tb_RegOfficeAddress1.Text = voAddress.Premise
      tb_RegOfficeAddress2.Text = voAddress.Street
      tb_RegOfficeAddress3.Text = voAddress.Town
      tb_RegOfficeAddress4.Text = voAddress.County
      tb_RegOfficePostCode.Text = voAddress.Postcode
      tb_RegOfficeTel.Text = voAddress.Telephone

      tb_ClientID.Text = ClientDetail.ClientID

      ' The new object is seeded with the client's VAT number, PAYE reference and NINO before
      ' GetDetails runs.
      R64_8Form = New ClientManager_BLL.R64_8Form(ClientDetail.Refno)
      R64_8Form.VATNo = ClientDetail.VATNo
      R64_8Form.PAYERef = ClientDetail.PAYEReference
      R64_8Form.NINO = ClientDetail.NINO
    End If

    ' The agent name and address come from shared members of System_InfoBLL, not from the
    ' SystemDetail property.
    tb_AgentName.Text = ClientManager_BLL.System_InfoBLL.AgencyName

    ' Without AgencyDetail the three agent codes stay blank. Validation then flags the PAYE or CT
    ' agent code if that section is ticked.
    If AgencyDetail IsNot Nothing Then

      tb_CTCode.Text = AgencyDetail.CTAgencyRef
      tb_SACode.Text = AgencyDetail.SAAgencyRef
      tb_PAYECode.Text = AgencyDetail.PAYEAgencyRef
    End If

    Dim voAgentAddress As ClientManager_BLL.Address

    voAgentAddress = ClientManager_BLL.System_InfoBLL.AgencyAddress


    tb_AgentAddress1.Text = voAgentAddress.Premise
    tb_AgentAddress2.Text = voAgentAddress.Street
    tb_AgentAddress3.Text = voAgentAddress.Town
    tb_AgentAddress4.Text = voAgentAddress.County
    tb_AgentPostcode.Text = voAgentAddress.Postcode
    tb_AgentTel.Text = voAgentAddress.Telephone

    Try
      ' A failure here shows the full exception text, and Load carries on with whatever values
      ' R64_8Form already holds.
      R64_8Form.GetDetails()
    Catch ex As Exception
      MessageBox.Show(ex.ToString)
    End Try

    '+
    ' Options
    '-

    '-----------------------
    ' Panels are visible
    '-----------------------
    Select Case ClientDetail.ClientType.ToLower
      ' Corporation tax sits on the left at (8,22). PAYE and VAT are stacked on the right at x
      ' 410, with VAT at y 101, which is 22 plus the PAYE height of 77 plus a 2-pixel gap.
      Case "company limited by shares", "company limited by guarantee", "other", "charity incorporated", "charity unincorporated"
        pnl_SelfAssessment.Visible = False
        pnl_TaxCredits.Visible = False
        pnl_CorporationTax.Visible = True

        ' PAYE and VAT go in the same place as partnership
        ' When CT has a partner then it is like a partneship except that we need UTR and VAT.

        pnl_PAYE.Visible = True
        pnl_VAT.Visible = True

        pnl_CorporationTax.Size = New Point(372, 162)
        pnl_PAYE.Size = New Point(303, 77)
        pnl_VAT.Size = New Point(303, 77)

        pnl_CorporationTax.Location = New Point(8, 22)
        pnl_PAYE.Location = New Point(410, 22)
        pnl_VAT.Location = New Point(410, 101)

      ' Self assessment replaces corporation tax on the left. VAT starts at y 110, which is 22
      ' plus 77 plus an 11-pixel gap, to clear the PAYE panel.
      Case "partnership", "llp"
        pnl_SelfAssessment.Visible = True
        pnl_TaxCredits.Visible = False
        pnl_CorporationTax.Visible = False
        pnl_PAYE.Visible = True
        pnl_VAT.Visible = True

        pnl_SelfAssessment.Size = New Point(385, 182)
        pnl_PAYE.Size = New Point(323, 77)
        pnl_VAT.Size = New Point(323, 82)

        pnl_SelfAssessment.Location = New Point(8, 22)
        pnl_PAYE.Location = New Point(410, 22)
        pnl_VAT.Location = New Point(410, 110)

      ' Self assessment and tax credits share the top row, 182 high. PAYE starts below them at y
      ' 214, which is 22 plus 182 plus 10.
      Case "individual", "sole trader"
        pnl_SelfAssessment.Visible = True
        pnl_TaxCredits.Visible = True
        pnl_CorporationTax.Visible = False
        pnl_PAYE.Visible = True
        pnl_SelfAssessment.Size = New Point(385, 182)
        pnl_TaxCredits.Size = New Point(315, 182)
        pnl_PAYE.Size = New Point(385, 77)

        pnl_SelfAssessment.Location = New Point(8, 22)
        pnl_TaxCredits.Location = New Point(410, 22)
        pnl_PAYE.Location = New Point(8, 214)

        ' VAT visibility is the only layout difference between individuals and sole traders.
        If ClientDetail.ClientType.ToLower = "individual" Then
          ' individuals dont have VAT
          pnl_VAT.Visible = False
        Else
          ' sole tradors do 

          pnl_VAT.Visible = True
          pnl_VAT.Size = New Point(323, 77)
          pnl_VAT.Location = New Point(410, 214)

        End If

      Case "trust", "charitable trust"
        pnl_SelfAssessment.Visible = True
        pnl_TaxCredits.Visible = False
        pnl_CorporationTax.Visible = False
        pnl_PAYE.Visible = True

        pnl_VAT.Visible = False

        pnl_SelfAssessment.Size = New Point(385, 182)
        pnl_PAYE.Size = New Point(385, 77)

        pnl_SelfAssessment.Location = New Point(8, 22)
        pnl_PAYE.Location = New Point(8, 214)

      ' An unrecognised type hides every panel, so all the panel-dependent checks in
      ' DisplayErrorMessages are skipped.
      Case Else
        pnl_SelfAssessment.Visible = False
        pnl_TaxCredits.Visible = False
        pnl_CorporationTax.Visible = False
        pnl_PAYE.Visible = False
        pnl_VAT.Visible = False

    End Select

    '-----------------------
    ' Captions
    '-----------------------
    Select Case ClientDetail.ClientType.ToLower
      ' Company-like types keep the designer's captions and visibility.
      Case "company limited by shares", "company limited by guarantee", "other", "charity unincorporated", "charity incorporated"
      Case "partnership", "llp"
        chk_TaxAffairs.Text = "Tax affairs for a partnership"
        tb_NINo.Visible = False
        lbl_NINo.Visible = False
        chk_SelfEmployed.Visible = False
        tb_UTR.Visible = True
        chk_UTRNotissued.Visible = True
      Case "individual", "sole trader"
        chk_TaxAffairs.Text = "Tax affairs for an individual"
        tb_NINo.Visible = True
        lbl_NINo.Visible = True
        chk_SelfEmployed.Visible = True
        tb_UTR.Visible = True
        lbl_UTR.Visible = True
        chk_UTRNotissued.Visible = True

      Case "trust"
        chk_TaxAffairs.Text = "Tax affairs for a trust"
        tb_NINo.Visible = False
        lbl_NINo.Visible = False
        chk_SelfEmployed.Visible = False
        tb_UTR.Visible = True
        lbl_UTR.Visible = True
        chk_UTRNotissued.Visible = True

      ' Unknown types change only the caption and leave visibility as designed.
      Case Else
        chk_TaxAffairs.Text = "Tax affairs"
    End Select

    UpdateView()

    bLoading = False

  End Sub


  ''' <summary>
  ''' Copies the controls back onto R64_8Form, reversing UpdateView. tb_NINO2 is not read back, so
  ''' NINO comes only from tb_NINo.
  ''' </summary>
  Private Sub SaveView()
    R64_8Form.PAYE = chk_PAYE.Checked
    R64_8Form.SelfAssessment = chk_SelfAssessment.Checked
    R64_8Form.TaxCredits = chk_TaxCredits.Checked

    ' TaxReturn comes from the corporation tax box for company-like types and from the tax affairs
    ' box for the rest. A type in neither list leaves TaxReturn unchanged.
    Select Case ClientDetail.ClientType.ToLower
      Case "company limited by shares", "company limited by guarantee", "other", "charity incorporated", "charity unincorporated"
        R64_8Form.TaxReturn = chk_CorporationTax.Checked
      Case "partnership", "individual", "llp", "trust", "sole trader", "charitable trust"
        R64_8Form.TaxReturn = chk_TaxAffairs.Checked
    End Select

    R64_8Form.JointClaimantName = tb_JointName.Text
    R64_8Form.JointClaimantNINO = tb_JointNINo.Text
    R64_8Form.IsVATRegistered = chk_VATNotRegistered.Checked

    R64_8Form.VAT = chk_VAT.Checked
    R64_8Form.VATNo = tb_VATNo.Text
    R64_8Form.UTRIssued = chk_UTRNotissued.Checked
    R64_8Form.SelfEmployed = chk_SelfEmployed.Checked
    R64_8Form.NINO = tb_NINo.Text
    R64_8Form.PAYERef = tb_PAYERef.Text

  End Sub

  ''' <summary>
  ''' Pushes R64_8Form onto the controls. The Load handler calls it last, so these values win over
  ''' the defaults placed earlier.
  ''' </summary>
  Private Sub UpdateView()

    chk_PAYE.Checked = R64_8Form.PAYE
    chk_SelfAssessment.Checked = R64_8Form.SelfAssessment
    chk_TaxCredits.Checked = R64_8Form.TaxCredits

    ' Uses the same type split as SaveView, so TaxReturn makes a round trip through one check box.
    Select Case ClientDetail.ClientType.ToLower
      Case "company limited by shares", "company limited by guarantee", "other", "charity incorporated", "charity unincorporated"
        chk_CorporationTax.Checked = R64_8Form.TaxReturn
      Case "partnership", "individual", "llp", "trust", "sole trader", "charitable trust"
        chk_TaxAffairs.Checked = R64_8Form.TaxReturn
    End Select

    tb_JointName.Text = R64_8Form.JointClaimantName
    tb_JointNINo.Text = R64_8Form.JointClaimantNINO
    chk_VATNotRegistered.Checked = R64_8Form.IsVATRegistered

    chk_VAT.Checked = R64_8Form.VAT
    tb_VATNo.Text = R64_8Form.VATNo
    chk_UTRNotissued.Checked = R64_8Form.UTRIssued
    chk_SelfEmployed.Checked = R64_8Form.SelfEmployed
    tb_NINo.Text = R64_8Form.NINO
    ' The same NINO is shown in two boxes, but only tb_NINo is saved back.
    tb_NINO2.Text = R64_8Form.NINO
    tb_PAYERef.Text = R64_8Form.PAYERef

  End Sub

  ''' <summary>
  ''' The joint claimant boxes are usable only while tax credits is ticked. When UpdateView changes
  ''' chk_TaxCredits, this handler runs, so a ticked loaded value enables them.
  ''' </summary>
  Private Sub chk_TaxCredits_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_TaxCredits.CheckedChanged
    If chk_TaxCredits.Checked Then
      tb_JointName.Enabled = True
      tb_JointNINo.Enabled = True
    Else
      tb_JointName.Enabled = False
      tb_JointNINo.Enabled = False
    End If
  End Sub

  ''' <summary>
  ''' Every rule sets its icon and carries on rather than stopping at the first failure, so the user
  ''' sees all missing fields at once. The section checks apply only when their panel is visible and
  ''' their box is ticked.
  ''' </summary>
  Private Function DisplayErrorMessages() As Boolean
    Dim bError As Boolean

    'R64_8
    If tb_ClientID.Text.Length = 0 Then ErrorProvider1.SetError(tb_ClientID, "Id Missing") : bError = True
    If tb_ContactName.Text.Length = 0 Then ErrorProvider1.SetError(tb_ContactName, "Contact name is missing") : bError = True

    'Client Details
    If tb_BusinessName.Text.Length = 0 Then ErrorProvider1.SetError(tb_BusinessName, "Client name is missing") : bError = True
    If tb_RegOfficeAddress1.Text.Length = 0 Then ErrorProvider1.SetError(tb_RegOfficeAddress1, "Address line is missing") : bError = True
    If tb_RegOfficeAddress2.Text.Length = 0 Then ErrorProvider1.SetError(tb_RegOfficeAddress2, "Address line is missing") : bError = True
    If tb_RegOfficeAddress3.Text.Length = 0 Then ErrorProvider1.SetError(tb_RegOfficeAddress3, "Address line is missing") : bError = True
    If tb_RegOfficeAddress4.Text.Length = 0 Then ErrorProvider1.SetError(tb_RegOfficeAddress4, "Address line is missing") : bError = True
    If tb_RegOfficePostCode.Text.Length = 0 Then ErrorProvider1.SetError(tb_RegOfficePostCode, "Post code is missing") : bError = True
    If tb_RegOfficeTel.Text.Length = 0 Then ErrorProvider1.SetError(tb_RegOfficeTel, "Telephone is missing") : bError = True

    'Agent address
    If tb_AgentName.Text.Length = 0 Then ErrorProvider1.SetError(tb_AgentName, "Agent name is missing") : bError = True
    If tb_AgentAddress1.Text.Length = 0 Then ErrorProvider1.SetError(tb_AgentAddress1, "Address line is missing") : bError = True
    If tb_AgentAddress2.Text.Length = 0 Then ErrorProvider1.SetError(tb_AgentAddress2, "Address line is missing") : bError = True
    If tb_AgentAddress3.Text.Length = 0 Then ErrorProvider1.SetError(tb_AgentAddress3, "Address line is missing") : bError = True
    If tb_AgentAddress4.Text.Length = 0 Then ErrorProvider1.SetError(tb_AgentAddress4, "Address line is missing") : bError = True
    If tb_AgentPostcode.Text.Length = 0 Then ErrorProvider1.SetError(tb_AgentPostcode, "Post code is missing") : bError = True
    If tb_AgentTel.Text.Length = 0 Then ErrorProvider1.SetError(tb_AgentTel, "Telephone is missing") : bError = True

    'Self assessment details type is important. Individuals need NINO, atleast UTR which is for both individual and partnership
    If pnl_SelfAssessment.Visible Then
      If chk_TaxAffairs.Checked Then
        Select Case ClientDetail.ClientType.ToLower
          Case "individual", "sole trader"
            ' A NINO is required only for individuals and sole traders, and only when tax affairs
            ' is ticked.
            If (tb_NINo.Text.Length = 0) Then ErrorProvider1.SetError(tb_NINo, "National Insurance number is missing") : bError = True
        End Select
        ' The UTR is required unless chk_UTRNotissued is ticked. This applies to every type whose
        ' self assessment panel is shown.
        If (tb_UTR.Text.Length = 0 And chk_UTRNotissued.Checked = False) Then ErrorProvider1.SetError(tb_UTR, "Unique Tax Reference is missing") : bError = True
      End If
    End If

    If pnl_PAYE.Visible Then
      If chk_PAYE.Checked Then
        ' The PAYE reference and the agent's PAYE code are both needed once PAYE is ticked.
        If tb_PAYERef.Text.Length = 0 Then ErrorProvider1.SetError(tb_PAYERef, "PAYE reference is missing") : bError = True
        If tb_PAYECode.Text.Length = 0 Then ErrorProvider1.SetError(tb_PAYECode, "Agent code is missing") : bError = True
      End If
    End If


    '------------
    'Corporation tax
    '------------
    If pnl_CorporationTax.Visible Then
      If chk_CorporationTax.Checked Then

        ' The company registration number, company UTR and CT agent code are needed only when
        ' corporation tax is ticked. For a UTR starting with "___", the company UTR box is blank
        ' and gets flagged.
        If tb_CompanyRegNo.Text.Length = 0 Then ErrorProvider1.SetError(tb_CompanyRegNo, "Company Reg No is missing") : bError = True
        If tb_CompanyUTR.Text.Length = 0 Then ErrorProvider1.SetError(tb_CompanyUTR, "Company UTR is missing") : bError = True
        If tb_CTCode.Text.Length = 0 Then ErrorProvider1.SetError(tb_CTCode, "Agent code is missing") : bError = True

      End If
    End If


    Return bError
  End Function

  ''' <summary>
  ''' Setting an empty message removes a control's icon. The list covers every control
  ''' DisplayErrorMessages can flag, so no stale icon stays after a field is filled.
  ''' </summary>
  Private Sub ClearErrorMessages()
    With ErrorProvider1
      'R64_8
      .SetError(tb_ClientID, "")
      .SetError(tb_ContactName, "")

      'Client Details
      .SetError(tb_BusinessName, "")
      .SetError(tb_RegOfficeAddress1, "")
      .SetError(tb_RegOfficeAddress2, "")
      .SetError(tb_RegOfficeAddress3, "")
      .SetError(tb_RegOfficeAddress4, "")
      .SetError(tb_RegOfficePostCode, "")
      .SetError(tb_RegOfficeTel, "")

      'Agent address
      .SetError(tb_AgentName, "")
      .SetError(tb_AgentAddress1, "")
      .SetError(tb_AgentAddress2, "")
      .SetError(tb_AgentAddress3, "")
      .SetError(tb_AgentAddress4, "")
      .SetError(tb_AgentPostcode, "")
      .SetError(tb_AgentTel, "")

      .SetError(tb_NINo, "")
      .SetError(tb_UTR, "")
      .SetError(tb_PAYERef, "")

      .SetError(tb_PAYECode, "")
      .SetError(tb_CompanyRegNo, "")
      .SetError(tb_CompanyUTR, "")
      .SetError(tb_CTCode, "")

    End With
  End Sub

  ''' <summary>
  ''' After the designer builds the controls, sets the window icon from the project resources.
  ''' </summary>
  Public Sub New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    Me.Icon = My.Resources.PracticeManager
  End Sub

End Class
