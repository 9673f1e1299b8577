' Handles the client and email-address side of the communication form. It picks clients through a
' selection dialog and sorts them into kept, blank-email and blank-salutation lists, then shows
' that in the client box, the address box and the status label. A selection flows from
' btn_SearchClients_Click into ProcessClients and GetEmailsForSelected, then into
' SetDisplayString, SetErrorLabel and ShowClientDetails. These methods share the m_ClientIDs,
' m_SelectedExtra, m_SelectedNoEmail, m_SelectedNoSalutation and m_Client_No fields, so
' GetEmailsForSelected must run before the label and detail methods that read its lists. The pink
' status colour set for blank emails is what btn_Process_Click checks before it will send.
Imports ClientManager_BLL
Imports ClientManager_DAL

Partial Public Class frmCommunicationsCommunicator
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region

    ''' <summary>
    ''' Opens the client selection dialog in multi-select mode. Unless it is cancelled, the current
    ''' selection is replaced with the dialog's reference numbers and client records. The email
    ''' list, display string, status label and client controls are then refreshed in that order. The
    ''' dialog shows its email column only for email communications.
    ''' </summary>
    Private Sub btn_SearchClients_Click(sender As Object, e As EventArgs) Handles btn_SearchClients.Click
        Dim objFrmClients = New FrmSelection()

        Dim ClientID As String = String.Empty
        Dim dr As System.Windows.Forms.DialogResult
        ClearErrors()

        ' Re-enabled so a fresh selection starts with the address box usable; ProcessClients
        ' disables it again when more than one client ends up selected.
        cbo_EmailAddress.Enabled = True

        With objFrmClients
            .Is_Download = False
            .Is_Guarantee = False
            .Is_LLP = False
            .ShowEmailColumn = m_Communication.Type = "Email"
            .Mode = FrmSelection.Modes.MultiExtra
            .AlreadyInDistributionRefNos = ClientIDs

            dr = .ShowDialog()

            ' Lets pending window messages, such as repaints left by the closed dialog, be handled
            ' before the selection is applied.
            System.Windows.Forms.Application.DoEvents()


            If dr <> Windows.Forms.DialogResult.Cancel Then
                ' All four lists are emptied before being replaced because only the several-client
                ' branch of GetEmailsForSelected refills the blank-email and blank-salutation
                ' lists. Without this, a single-client or non-email selection would keep the
                ' previous warnings, and SetErrorLabel would still show them.
                m_ClientIDs.Clear()
                m_SelectedExtra.Clear()
                m_SelectedNoEmail.Clear()
                m_SelectedNoSalutation.Clear()
                m_ClientIDs = .SelectedClientRefNos
                m_SelectedExtra = .SelectClientsExtra

                ' ProcessClients must run before SetDisplayString, since it can drop clients and
                ' append m_Client_No, and the display string counts the final m_ClientIDs.
                ProcessClients()
                SetDisplayString(.ClientCode)

            End If

            ' Every selection property is read above, so the dialog can be disposed before the
            ' label and detail controls are refreshed.
            .Dispose()
        End With

        If dr <> Windows.Forms.DialogResult.Cancel Then
            SetErrorLabel()
            ShowClientDetails()
        End If

        GC.Collect()

    End Sub

    ''' <summary>
    ''' Applies a new selection. For email it filters the clients through GetEmailsForSelected, then
    ''' makes sure the current m_Client_No is in m_ClientIDs and sets the address box for one or
    ''' many recipients. For example, with m_Client_No 42 and a selection of 7 and 9, m_ClientIDs
    ''' becomes 7, 9, 42; with m_Client_No 0 it stays 7, 9.
    ''' </summary>
    Private Sub ProcessClients()


        If m_Communication.Type = "Email" Then
            GetEmailsForSelected()
        End If

        ' The appended number goes only into m_ClientIDs, not m_SelectedExtra, so SetDisplayString
        ' counts it while ShowClientDetails, which reads m_SelectedExtra, does not.
        If m_Client_No <> 0 Then
            If m_ClientIDs.Count > 0 Then
                If Not m_ClientIDs.Contains(m_Client_No) Then
                    m_ClientIDs.Add(m_Client_No)
                End If
            Else
                m_ClientIDs.Add(m_Client_No)
            End If
        End If


        ' With several recipients no single typed address applies, so the address box is cleared
        ' and locked.
        If m_ClientIDs.Count > 1 Then
            If m_Communication.Type = "Email" Then
                cbo_EmailAddress.SelectedIndex = -1
                cbo_EmailAddress.Enabled = False
            End If
        ElseIf m_ClientIDs.Count = 1 Then
            ' A single remaining client becomes the current client, so the single-client path of
            ' GetEmailsForSelected and Valid see its number in m_Client_No.
            m_Client_No = m_ClientIDs(0)
            If m_Communication.Type = "Email" Then
                cbo_EmailAddress.SelectedIndex = -1
                cbo_EmailAddress.Enabled = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' Sets m_SelectedClientsStr from the size of m_ClientIDs. Three entries give "3 clients
    ''' selected"; one entry gives the passed code, or "1 client selected" when the code is empty;
    ''' none gives "No clients selected". ShowClientDetails writes this text into every row of the
    ''' client table.
    ''' </summary>
    Public Sub SetDisplayString(Optional ByVal Code As String = "")
        'show the number of clients selected here instead of the code
        If m_ClientIDs.Count > 1 Then
            m_SelectedClientsStr = m_ClientIDs.Count.ToString & " clients selected"
        ElseIf m_ClientIDs.Count = 1 Then
            m_Client_No = m_ClientIDs(0) 'update m_client_No as it may have changed as a tb_ClientNo may have been used and changed
            If Not String.IsNullOrEmpty(Code) Then
                m_SelectedClientsStr = Code
            Else
                m_SelectedClientsStr = "1 client selected"
            End If

        Else
            m_SelectedClientsStr = "No clients selected"
        End If

    End Sub

    ''' <summary>
    ''' Shows or hides the status label from the blank-email and blank-salutation lists. Blank
    ''' emails give "There are selected clients with blank emails. Click here to review the errors."
    ''' on pink. Blank salutations alone give the "with blank salutations." wording on moccasin.
    ''' Both together give "with blank emails and salutations." followed by the click text, keeping
    ''' the pink colours.
    ''' </summary>
    Public Sub SetErrorLabel()

        If m_SelectedNoEmail.Count > 0 OrElse m_SelectedNoSalutation.Count > 0 Then
            Dim EmaiLabelPart As String = String.Empty
            Dim SalutationLabelPart As String = String.Empty
            Dim statusMesg = "There are selected clients"
            Dim statusBackColor, statusForeColor As System.Drawing.Color
            If m_SelectedNoEmail.Count > 0 Then
                EmaiLabelPart = " with blank emails"
                ' btn_Process_Click tests this pink back colour to refuse sending, so blank emails
                ' block processing while blank salutations alone only warn.
                statusBackColor = Color.LightPink
                statusForeColor = Color.DarkRed
            End If

            If m_SelectedNoSalutation.Count > 0 Then
                If String.IsNullOrEmpty(EmaiLabelPart) Then
                    SalutationLabelPart = " with blank salutations."
                    statusBackColor = Color.Moccasin
                    statusForeColor = Color.OrangeRed
                Else
                    ' When emails are already reported, only the salutation suffix is appended and
                    ' the pink colours set above are kept.
                    SalutationLabelPart = " and salutations. "
                End If
            End If

            ' The full stop is added only when no salutation part follows, since each salutation
            ' part carries its own punctuation.
            If String.IsNullOrEmpty(SalutationLabelPart) AndAlso Not String.IsNullOrEmpty(EmaiLabelPart) Then EmaiLabelPart = EmaiLabelPart & "."
            If String.IsNullOrEmpty(SalutationLabelPart) AndAlso String.IsNullOrEmpty(EmaiLabelPart) Then
                statusMesg = "There are errors in the selected clients. Click here to review the errors."
            Else
                statusMesg = statusMesg & EmaiLabelPart & SalutationLabelPart & " Click here to review the errors."
            End If
            lblStatus.BackColor = statusBackColor
            lblStatus.ForeColor = statusForeColor
            lblStatus.Text = statusMesg
            lblStatus.Visible = True


        Else
            ' With no gaps in either list the label is hidden, which also lifts the block in
            ' btn_Process_Click.
            lblStatus.Visible = False
        End If


    End Sub

    ''' <summary>
    ''' For email communications, shows the error dialog with the blank-email clients, plus the
    ''' blank-salutation clients when the memo uses the salutation placeholder. If the user asks to
    ''' remove either group, GetEmailsForSelected is rerun with those flags. The display string,
    ''' status label and client details are then rebuilt from the filtered lists.
    ''' </summary>
    Private Sub DisplayErrors(Optional ByVal pRemoved As Boolean = False)
        If m_Communication.Type.ToLower = "email" Then

            ' Salutation gaps only matter when the memo contains the <<SALUTATION>> placeholder;
            ' otherwise the dialog is told to deal with emails only.
            Dim IsLetterTemplate As Boolean = rtb_Memo.Text.Contains("<<SALUTATION>>")

            If m_SelectedNoEmail.Count > 0 OrElse (m_SelectedNoSalutation.Count > 0 AndAlso IsLetterTemplate = True) Then
                Dim errorDisplay As New frmCommunicationsErrors
                With errorDisplay
                    .NoEmailClients = m_SelectedNoEmail
                    .NoSalutationClients = m_SelectedNoSalutation
                    .JustEmails = Not IsLetterTemplate
                    .ShowDialog()
                    System.Windows.Forms.Application.DoEvents()
                    ' Both removal choices are read before Dispose, as the dialog is not touched
                    ' afterwards.
                    Dim Remove As Boolean = .RemoveEmails
                    Dim RemoveSal As Boolean = .RemoveSalutations
                    .Dispose()


                    If Remove OrElse RemoveSal Then
                        Me.GetEmailsForSelected(Remove, RemoveSal)
                        ' An empty code makes a single remaining client show as "1 client
                        ' selected" rather than as a client code.
                        SetDisplayString("")
                        SetErrorLabel()
                        ShowClientDetails()

                    End If

                End With


            End If
        End If

    End Sub

    ''' <summary>
    ''' Switches the client area between three layouts based on the size of m_SelectedExtra. Several
    ''' clients get a drop-down listing them all plus the salutation and preview options; one client
    ''' gets a text box showing that client; none gets an empty text box. It reads
    ''' m_SelectedClientsStr, so SetDisplayString should run first.
    ''' </summary>
    Public Sub ShowClientDetails()


        If m_SelectedExtra.Count > 1 Then

            tb_ClientNo.Visible = False
            cbo_ClientIDs.Visible = True
            cbo_EmailAddress.Enabled = False
            ' The table is emptied and refilled on every call, so m_DT_Clients must already exist
            ' with the columns from SetUpClientIDDatatable; the values below are added in that
            ' same column order.
            If m_DT_Clients IsNot Nothing AndAlso m_DT_Clients.Rows.Count > 0 Then m_DT_Clients.Rows.Clear()
            For Each client As stcSelectedClients In m_SelectedExtra

                m_DT_Clients.Rows.Add(New Object() {m_SelectedClientsStr, client.Refno, client.ClientID, client.ClientName})
            Next
            With cbo_ClientIDs
                ' Setting the DataSource to Nothing first makes the combo bind afresh to the
                ' refilled table.
                If Not .DataSource Is Nothing Then
                    .DataSource = Nothing
                End If
                .DataSource = m_DT_Clients
                If m_SelectedExtra.Count > 0 Then .SelectedIndex = 0
                .Refresh()
            End With

            If Not m_Communication Is Nothing Then
                ' The default-salutation and preview controls appear only for email
                ' communications, and only in this several-client layout.
                lbl_SalutaionDefault.Visible = m_Communication.Type.ToLower = "email"
                tb_SalutaionDefault.Visible = m_Communication.Type.ToLower = "email"
                rbtn_Salutation.Visible = m_Communication.Type.ToLower = "email"
                rbtn_EmailPreview.Visible = m_Communication.Type.ToLower = "email"
            Else
                lbl_SalutaionDefault.Visible = False
                tb_SalutaionDefault.Visible = False
                rbtn_Salutation.Visible = False
                rbtn_EmailPreview.Visible = False
            End If


        ElseIf m_SelectedExtra.Count = 1 Then
            If m_SelectedExtra.Count > 0 Then
                tb_ClientNo.Visible = True
                cbo_ClientIDs.Visible = False

                ' Shows "ClientID : ClientName", for example "C12 : Name", or just the name when
                ' the client has no ID.
                tb_ClientNo.Text = IIf(Not String.IsNullOrEmpty(m_SelectedExtra(0).ClientID), m_SelectedExtra(0).ClientID & " : ", "") & m_SelectedExtra(0).ClientName
                cbo_EmailAddress.Enabled = True

                lbl_SalutaionDefault.Visible = False
                tb_SalutaionDefault.Visible = False
                rbtn_Salutation.Visible = False
                rbtn_EmailPreview.Visible = False
            End If
        Else

            ' With no clients the text box is emptied and the address box is left open for a typed
            ' address.
            tb_ClientNo.Visible = True
            tb_ClientNo.Text = String.Empty
            cbo_ClientIDs.Visible = False
            cbo_EmailAddress.Enabled = True
            lbl_SalutaionDefault.Visible = False
            tb_SalutaionDefault.Visible = False
            rbtn_Salutation.Visible = False
            rbtn_EmailPreview.Visible = False
        End If

    End Sub


    ''' <summary>
    ''' Defines the four columns of m_DT_Clients; their order must match the object arrays that
    ''' ShowClientDetails adds as rows.
    ''' </summary>
    Private Sub SetUpClientIDDatatable()

        With m_DT_Clients.Columns
            .Add("Selected", GetType(String))
            .Add("RefNo", GetType(Long))
            .Add("ClientID", GetType(String))
            .Add("ClientName", GetType(String))
        End With
    End Sub

    ''' <summary>
    ''' Builds a name from the client ID and client name joined by " - ", then appends " - " and
    ''' today's date as yyyy-MM-dd. For ID "C12" and name "Name" it gives "C12 - Name - " plus the
    ''' date; with only a name it starts with the name.
    ''' </summary>
    Private Function GenerateOutputFileName(ClientID As String, ClientName As String) As String
        Dim OutputFileName As String
        Dim tempName As String
        If Not String.IsNullOrEmpty(ClientID) Then
            tempName = ClientID
        End If
        If Not String.IsNullOrEmpty(ClientName) Then
            If Not String.IsNullOrEmpty(tempName) Then
                tempName = tempName & " - " & ClientName
            Else
                tempName = ClientName
            End If
        End If

        ' With neither ID nor name, tempName is still Nothing, which concatenates as empty, so the
        ' result begins with " - ".
        tempName = tempName & " - " & Format(Now, "yyyy-MM-dd")

        Return tempName
    End Function
    ''' <summary>
    ''' Rebuilds the recipient lists and the address box. With several clients, each one is sorted
    ''' by its first email and salutation into kept, blank-email and blank-salutation lists. Blank
    ''' ones are dropped when the matching remove flag is set, and the shared lists are replaced.
    ''' With one client, the address box is filled with up to three of that client's addresses and
    ''' salutations, loaded from the contact data on first use.
    ''' </summary>
    Public Sub GetEmailsForSelected(Optional ByVal pRemoveNoEmails As Boolean = False, Optional ByVal pRemoveNoSalutations As Boolean = False)


        Dim oContactBll As New ContactBLL
        Dim oCt As ds_ClientManager.ContactDataTable
        Dim newClients As New List(Of stcSelectedClients)
        Dim NewNoEmailClients As New List(Of stcSelectedClients)
        Dim newRefNos As New List(Of Long)
        Dim NewNoSalutationClients As New List(Of stcSelectedClients)
        Dim newSalutations As New List(Of String)
        Dim ValidEmailAddress As Boolean = False
        Dim ValidSalutation As Boolean = False

        ' Salutations are checked only for email communications whose memo contains the
        ' <<SALUTATION>> placeholder; otherwise the several-client branch leaves the
        ' blank-salutation list empty.
        Dim CheckSalutations As Boolean = (m_Communication.Type.ToLower = "email" And rtb_Memo.Text.Contains("<<SALUTATION>>"))

        ' New lists are built from m_SelectedExtra on every call, so calling again with remove
        ' flags re-sorts exactly the clients that were kept last time.
        If m_SelectedExtra.Count > 1 Then
            For Each client As stcSelectedClients In m_SelectedExtra
                ' Each client is copied field by field into a new record that goes into the new
                ' lists.
                Dim thisClient As New stcSelectedClients
                thisClient.ClientID = client.ClientID
                thisClient.ClientName = client.ClientName
                thisClient.Refno = client.Refno
                thisClient.Email1 = client.Email1
                thisClient.Email2 = client.Email2
                thisClient.Email3 = client.Email3
                thisClient.Salutation1 = client.Salutation1
                thisClient.Salutation2 = client.Salutation2
                thisClient.Salutation3 = client.Salutation3

                'Do the workings to move clients to the appropriate lists etc...

                If String.IsNullOrEmpty(thisClient.Email1) Then
                    'You have no email and you are not ticked to be blocked
                    If Not pRemoveNoEmails Then
                        ' When salutations matter and blank ones are being removed, a blank-email
                        ' client is listed only if it still has a salutation.
                        If CheckSalutations Then
                            If pRemoveNoSalutations Then
                                If Not String.IsNullOrEmpty(thisClient.Salutation1) Then
                                    NewNoEmailClients.Add(thisClient)
                                    ValidEmailAddress = True

                                End If
                            Else
                                'your allowed a blank salutations and no email so check no salutations will find you too
                                NewNoEmailClients.Add(thisClient)
                                ValidEmailAddress = True
                            End If

                        Else
                            'your allowed a blank email, no salutation is irrelavent
                            NewNoEmailClients.Add(thisClient)
                            ValidEmailAddress = True
                        End If
                    Else
                        ' When blank emails are being removed, a client without Email1 fails the
                        ' email check.
                        ValidEmailAddress = False
                    End If
                Else
                    'you pass 
                    ValidEmailAddress = True
                End If

                ' A blank Salutation1 is recorded in the blank-salutation list unless blank
                ' salutations are being removed. When blank emails are also being removed, only
                ' clients that passed the email check are recorded.
                If CheckSalutations Then
                    If String.IsNullOrEmpty(thisClient.Salutation1) Then
                        If Not pRemoveNoSalutations Then
                            If pRemoveNoEmails Then
                                If ValidEmailAddress = True Then
                                    NewNoSalutationClients.Add(thisClient)
                                    ValidSalutation = True
                                End If
                            Else
                                NewNoSalutationClients.Add(thisClient)
                                ValidSalutation = True
                            End If
                        Else
                            ValidSalutation = False
                        End If

                    Else
                        ValidSalutation = True
                    End If

                Else
                    ValidSalutation = False
                End If

                ' Traced for a memo with the placeholder: A has an email and a salutation, B has a
                ' salutation but no email, C has an email but no salutation. With no flags all
                ' three are kept, B goes to the blank-email list and C to the blank-salutation
                ' list. Called again with pRemoveNoEmails, A is kept, B fails the email check and
                ' is dropped, and C is kept but still listed as lacking a salutation.
                If ValidEmailAddress = True Then
                    If CheckSalutations = True Then
                        'you pass checking both so add as normal
                        If ValidSalutation Then
                            newClients.Add(thisClient)
                            newRefNos.Add(thisClient.Refno)
                            ' newSalutations grows only on branches that add Salutation1, so it
                            ' can be shorter than newRefNos, and it stays empty when salutations
                            ' are not checked.
                            newSalutations.Add(thisClient.Salutation1)
                        Else
                            If Not pRemoveNoSalutations Then
                                newClients.Add(thisClient)
                                newRefNos.Add(thisClient.Refno)

                            End If
                        End If
                    Else
                        newClients.Add(thisClient)
                        newRefNos.Add(thisClient.Refno)

                    End If
                Else
                    'you dont have a valid email address 
                    If ValidSalutation Then
                        If CheckSalutations = True AndAlso Not pRemoveNoEmails Then
                            'not removing empty email addresses thus add as normal
                            newClients.Add(thisClient)
                            newRefNos.Add(thisClient.Refno)
                            newSalutations.Add(thisClient.Salutation1)
                        End If
                    End If
                End If

            Next

            ' The shared lists are replaced wholesale, so SetDisplayString, SetErrorLabel and
            ' ShowClientDetails afterwards see only the kept clients.
            m_SelectedExtra = newClients
            m_ClientIDs = newRefNos
            m_SelectedNoEmail = NewNoEmailClients
            m_SelectedNoSalutation = NewNoSalutationClients
            m_SelectedSalutations = newSalutations

        ElseIf m_Client_No <> 0 Or m_SelectedExtra.Count = 1 Then
            ' The single-client path runs when exactly one client record is held or when only
            ' m_Client_No is set. A held record also becomes the current client number, ID and
            ' name.
            If m_SelectedExtra.Count = 1 Then
                m_Client_No = m_SelectedExtra(0).Refno
                m_ClientID = m_SelectedExtra(0).ClientID
                m_ClientName = m_SelectedExtra(0).ClientName
            End If
            ' With no record yet, the addresses come from the client's first contact row. A new
            ' record is built from m_Client_No, m_ClientID and m_ClientName, so those fields must
            ' be set before this call.
            If m_SelectedExtra.Count = 0 Then
                Dim thisClient As stcSelectedClients
                cbo_EmailAddress.Items.Clear()
                oCt = oContactBll.GetBy_ClientNo(m_Client_No)
                If oCt.Rows.Count > 0 Then
                    Dim contact As ds_ClientManager.ContactRow
                    contact = DirectCast(oCt.Rows(0), ds_ClientManager.ContactRow)

                    thisClient = New stcSelectedClients
                    thisClient.Refno = m_Client_No
                    thisClient.ClientID = m_ClientID
                    thisClient.ClientName = m_ClientName
                    With contact
                        ' Each of the three email slots is used only when it is neither null nor
                        ' empty, and its salutation goes in beside it, or an empty string when
                        ' missing. Unused slots store empty strings in the record.
                        If Not .Isitem1EmailNull AndAlso Not String.IsNullOrEmpty(.item1Email) Then

                            If Not .Isitem1SalutationNull AndAlso Not String.IsNullOrEmpty(.item1Salutation) Then
                                cbo_EmailAddress.Items.Add(.item1Email, .item1Salutation)
                                thisClient.Salutation1 = .item1Salutation
                                thisClient.Email1 = .item1Email

                            Else
                                cbo_EmailAddress.Items.Add(.item1Email, String.Empty)
                                thisClient.Salutation1 = String.Empty
                                thisClient.Email1 = .item1Email
                            End If
                        Else
                            thisClient.Salutation1 = String.Empty
                            thisClient.Email1 = String.Empty
                        End If
                        If Not .Isitem2EmailNull AndAlso Not String.IsNullOrEmpty(.item2Email) Then
                            If Not .Isitem2SalutationNull AndAlso Not String.IsNullOrEmpty(.item2Salutation) Then
                                cbo_EmailAddress.Items.Add(.item2Email, .item2Salutation)
                                thisClient.Salutation2 = .item2Salutation
                                thisClient.Email2 = .item2Email
                            Else
                                cbo_EmailAddress.Items.Add(.item2Email, String.Empty)
                                thisClient.Salutation2 = String.Empty
                                thisClient.Email2 = .item2Email
                            End If
                        Else
                            thisClient.Salutation2 = String.Empty
                            thisClient.Email2 = String.Empty
                        End If
                        If Not .Isitem3EmailNull AndAlso Not String.IsNullOrEmpty(.item3Email) Then
                            If Not .Isitem3SalutationNull AndAlso Not String.IsNullOrEmpty(.item3Salutation) Then
                                cbo_EmailAddress.Items.Add(.item3Email, .item3Salutation)
                                thisClient.Salutation3 = .item3Salutation
                                thisClient.Email3 = .item3Email
                            Else
                                cbo_EmailAddress.Items.Add(.item3Email, String.Empty)
                                thisClient.Salutation3 = String.Empty
                                thisClient.Email3 = .item3Email
                            End If
                        Else
                            thisClient.Salutation3 = String.Empty
                            thisClient.Email3 = String.Empty
                        End If
                    End With
                End If
                ' The built record is added to m_SelectedExtra, so the next call takes the branch
                ' below and reads the stored addresses instead of querying contacts again.
                m_SelectedExtra.Add(thisClient)
            Else
                ' Refills the address box from the held record, skipping blank addresses and
                ' pairing each with its salutation or an empty string.
                cbo_EmailAddress.Items.Clear()

                If Not String.IsNullOrEmpty(m_SelectedExtra(0).Email1) Then
                    If Not String.IsNullOrEmpty(m_SelectedExtra(0).Salutation1) Then
                        cbo_EmailAddress.Items.Add(m_SelectedExtra(0).Email1, m_SelectedExtra(0).Salutation1)
                    Else
                        cbo_EmailAddress.Items.Add(m_SelectedExtra(0).Email1, String.Empty)
                    End If
                End If

                If Not String.IsNullOrEmpty(m_SelectedExtra(0).Email2) Then
                    If Not String.IsNullOrEmpty(m_SelectedExtra(0).Salutation2) Then
                        cbo_EmailAddress.Items.Add(m_SelectedExtra(0).Email2, m_SelectedExtra(0).Salutation2)
                    Else
                        cbo_EmailAddress.Items.Add(m_SelectedExtra(0).Email2, String.Empty)
                    End If

                End If
                If Not String.IsNullOrEmpty(m_SelectedExtra(0).Email3) Then
                    If Not String.IsNullOrEmpty(m_SelectedExtra(0).Salutation3) Then
                        cbo_EmailAddress.Items.Add(m_SelectedExtra(0).Email3, m_SelectedExtra(0).Salutation3)
                    Else
                        cbo_EmailAddress.Items.Add(m_SelectedExtra(0).Email3, String.Empty)
                    End If

                End If
            End If

        End If

        oCt = Nothing
        oContactBll = Nothing
    End Sub

    ''' <summary>
    ''' Clears the validation markers as soon as the address box is entered, so old errors do not
    ''' linger while the user corrects them.
    ''' </summary>
    Private Sub cbo_EmailAddress_GotFocus(sender As Object, e As EventArgs) Handles cbo_EmailAddress.GotFocus
        ClearErrors()
    End Sub

    ''' <summary>
    ''' Tracks the chosen address and its salutation. A non-empty salutation replaces the whole
    ''' salutation list with that single value, while an empty one leaves the list as
    ''' GetEmailsForSelected built it.
    ''' </summary>
    Private Sub cbo_EmailAddress_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbo_EmailAddress.SelectedIndexChanged
        m_SelectedEmail = cbo_EmailAddress.Text
        m_SelectedSalutation = cbo_EmailAddress.SelectedValue

        If Not String.IsNullOrEmpty(m_SelectedSalutation) Then
            m_SelectedSalutations.Clear()
            m_SelectedSalutations.Add(m_SelectedSalutation)
        End If

    End Sub

    ''' <summary>
    ''' Repeats the selection logic on every text change, so a typed address also reaches
    ''' m_SelectedEmail.
    ''' </summary>
    Private Sub cbo_EmailAddress_TextChanged(sender As Object, e As EventArgs) Handles cbo_EmailAddress.TextChanged
        m_SelectedEmail = cbo_EmailAddress.Text
        m_SelectedSalutation = cbo_EmailAddress.SelectedValue

        If Not String.IsNullOrEmpty(m_SelectedSalutation) Then
            m_SelectedSalutations.Clear()
            m_SelectedSalutations.Add(m_SelectedSalutation)
        End If
    End Sub

    ''' <summary>
    ''' Checks that a client is chosen, that a single email communication has an address, and that
    ''' an outgoing email address is well formed. Each failed check sets its own marker, so all
    ''' problems show at once, and the result is False if any check failed.
    ''' </summary>
    Private Function Valid() As Boolean


        Valid = True
        ' The marker goes on whichever client control ShowClientDetails made visible.
        If m_SelectedExtra.Count = 0 AndAlso m_Client_No = 0 Then
            If cbo_ClientIDs.Visible = True Then
                ep_Comms.SetError(cbo_ClientIDs, "Please select at least one client.")
            Else
                ep_Comms.SetError(tb_ClientNo, "Please select a client.")
            End If

            Valid = False
        End If

        If String.IsNullOrEmpty(m_SelectedEmail) AndAlso m_SelectedExtra.Count = 0 AndAlso m_Communication.Type = "Email" Then
            ep_Comms.SetError(cbo_EmailAddress, "Please enter or select an email address.")
            Valid = False
        End If

        ' The format is checked only for outgoing emails and only when something was entered; an
        ' empty box is handled by the check above.
        If m_Communication.Type.ToLower = "email" AndAlso cbo_Direction.Text.ToLower = "out" Then
            If Not String.IsNullOrEmpty(cbo_EmailAddress.Text) Then
                If Not General.Helpers.IsValidEmail(cbo_EmailAddress.Text) Then
                    ep_Comms.SetError(cbo_EmailAddress, "Email address is not valid.")
                    Valid = False
                End If
            End If
        End If

    End Function

    ''' <summary>
    ''' Removes any markers Valid set on the three controls by giving each an empty message.
    ''' </summary>
    Private Sub ClearErrors()
        ep_Comms.SetError(cbo_ClientIDs, String.Empty)
        ep_Comms.SetError(tb_ClientNo, String.Empty)
        ep_Comms.SetError(cbo_EmailAddress, String.Empty)
    End Sub


    ''' <summary>
    ''' The ribbon type buttons switch the communication through SetCommunication; Letter, Phone,
    ''' Fax and Meeting pass fixed flags.
    ''' </summary>
    Private Sub btn_Letter_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_Letter.Click
        SetCommunication("Letter", False, True)
    End Sub

    ''' <summary>
    ''' With RefNo 0, Email passes True for both flags; otherwise the last flag is True only while
    ''' ProcessedDate still equals Date.MinValue. The recipient lists are then rebuilt, since the
    ''' salutation checks in GetEmailsForSelected depend on the type being email.
    ''' </summary>
    Private Sub btn_Email_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_Email.Click
        If m_Communication.RefNo = 0 Then
            SetCommunication("Email", True, True)
        Else
            SetCommunication("Email", True, m_Communication.ProcessedDate.Equals(Date.MinValue))
        End If
        If (m_ClientIDs.Count > 0 OrElse m_Client_No > 0) Then
            GetEmailsForSelected()
        End If
    End Sub

    Private Sub btn_Phone_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_Phone.Click
        SetCommunication("Phone", False, False)
    End Sub

    Private Sub btn_Fax_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_Fax.Click
        SetCommunication("Fax", False, False)
    End Sub

    Private Sub btn_Meeting_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_Meeting.Click
        SetCommunication("Meeting", False, False)
    End Sub

    ''' <summary>
    ''' Lets the user pick or clear a template; the clear option is offered only when a path is
    ''' already set. Clearing hides both process buttons, while picking a path lets
    ''' SetProcessVisiblity decide, and the button caption is refreshed either way.
    ''' </summary>
    Private Sub btn_Template_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_Template.Click
        Dim frm As New frmTemplates
        With frm
            .ShowClearButton = Not String.IsNullOrEmpty(tb_TemplatePath.Text)
            Dim dr As System.Windows.Forms.DialogResult

            dr = .ShowDialog()

            System.Windows.Forms.Application.DoEvents()
            If dr = Windows.Forms.DialogResult.OK Then
                If .ClearTemplatePath Then
                    tb_TemplatePath.Text = String.Empty
                    btn_Process.Visible = False
                    btn_Process2.Visible = False
                    SetProcessButtonLable()
                Else
                    tb_TemplatePath.Text = .SelectedPath
                    SetProcessVisiblity()
                    SetProcessButtonLable()
                End If


            End If
        End With

        frm.Dispose()
        frm = Nothing
    End Sub

    ''' <summary>
    ''' Edits the current communication's attachments in a dialog, then refreshes the attachment
    ''' button to reflect any changes.
    ''' </summary>
    Private Sub btn_Attach_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_Attach.Click
        If m_Communication Is Nothing Then Exit Sub
        Dim frm As New frmCommunicationAttachments
        frm.Communication = m_Communication
        frm.ShowDialog()

        System.Windows.Forms.Application.DoEvents()
        frm.Dispose()

        UpdateAttachmentButton()
    End Sub

    ''' <summary>
    ''' Saves first. Printing goes ahead only when Save does not return None and the communication
    ''' then has a non-zero RefNo; otherwise the user is told there is nothing to print.
    ''' </summary>
    Private Sub btn_Print_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_Print.Click
        If m_Communication Is Nothing Then Exit Sub
        If Save(True) <> Windows.Forms.DialogResult.None Then
            If m_Communication.RefNo <> 0 Then
                m_Communicator.Print(m_Communication, m_Crystal)
            Else
                MsgBox("There is nothing to print!", , "Communications")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refuses to process while the status label is visible in pink, which SetErrorLabel uses only
    ''' when some selected clients have blank emails; salutation-only warnings do not block.
    ''' Otherwise m_SendToOpenspace is set to False before DoTheProcess runs.
    ''' </summary>
    Private Sub btn_Process_Click(sender As Object, e As Janus.Windows.Ribbon.CommandEventArgs) Handles btn_Process.Click
        If lblStatus.BackColor = Color.LightPink And lblStatus.Visible Then
            MsgBox("Unable to send email, there are errors in the selected clients.", MsgBoxStyle.Information, "Review Selected clients")
            Exit Sub
        End If
        m_SendToOpenspace = False
        DoTheProcess()
    End Sub

End Class
