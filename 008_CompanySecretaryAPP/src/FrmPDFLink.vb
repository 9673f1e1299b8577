' Form that creates or edits a PDF link record for the selected client. On load, it fills the file
' and description boxes from Citem if one was supplied. It then lists the client's services plus
' an "Other" entry with value 0 in the related-to dropdown. Saving checks both text boxes, then
' updates Citem or builds a new record for the selected client. It marks the record as
' miscellaneous when "Other" is chosen, saves it and closes the form.
Imports System.IO
Imports ClientManager_BLL

Public Class FrmPDFLink

#Region "Private vars"

#End Region
#Region "Properties"
    ''' <summary>
    ''' If this is set before Load, the form edits this record in place; if it is Nothing, saving
    ''' creates a new record for General_SelectedClient.
    ''' </summary>
    Public Property Citem As ClsPDFItems
#End Region


#Region "Form"

    Private Sub btn_Save_Click(sender As System.Object, e As System.EventArgs) Handles btn_Save.Click


        savelink()

    End Sub

    Private Sub btn_Close_Click(sender As System.Object, e As System.EventArgs) Handles btn_Close.Click

        Me.Close()

    End Sub

    Private Sub FrmPDFLink_Load(sender As Object, e As EventArgs) Handles Me.Load

        If Citem IsNot Nothing Then LoadExistingLink()

        Dim Cserv As List(Of clsService) = ClientManager_BLL.clsServiceManager.GetServicesForClient(General_SelectedClient.RefNo)
        With cborelatedto

            For Each ser As clsService In Cserv
                .DropDownList.AddItem(ser.RefNo, ser.Name & " : " & ser.Year)
            Next

            .DropDownList.AddItem(0, "Other")

            .DisplayMember = "name"
            .ValueMember = "Refno"
            .Value = 0
            ' This runs after all items are added, so the stored service can be selected; a record
            ' whose ServiceRefno is 0 shows "Other".
            If Citem IsNot Nothing Then .Value = Citem.ServiceRefno
        End With

    End Sub

    Private Sub LoadExistingLink()

        txtSelectedfile.Text = Citem.Path
        txtdescription.Text = Citem.Description


    End Sub

    Function ValidateLink() As Boolean

        ' Both checks always run, so each empty box gets its own error marker instead of stopping
        ' at the first one.
        Dim b As Boolean = True

        If String.IsNullOrEmpty(txtSelectedfile.Text) Then
            Me.ErrorProvider.SetError(txtSelectedfile, "Please select a file")
            b = False
        End If

        If String.IsNullOrEmpty(txtdescription.Text) Then
            Me.ErrorProvider.SetError(txtdescription, "Please enter a description")
            b = False
        End If

        Return b
    End Function

    Private Sub savelink()

        If ValidateLink() = False Then Exit Sub
        Dim temp As ClsPDFItems
        If Citem Is Nothing Then
            temp = New ClsPDFItems
            temp.ClientNo = General_SelectedClient.RefNo

        Else
            temp = Citem
        End If

        With temp
            .Description = txtdescription.Text
            .Path = txtSelectedfile.Text
            ' Value 0 is the "Other" entry added on load, so the link is stored as miscellaneous
            ' rather than tied to a service.
            If cborelatedto.Value = 0 Then
                .Misc = True
            Else
                .Misc = False
            End If

            .DateAdded = Now.ToString
            .AssignedTo = ClsUser.sUserCode
            .ServiceRefno = CLng(cborelatedto.Value)
            temp.Save()
        End With


        Me.Close()
    End Sub
#End Region


    Private Sub btn_Select_Click(sender As System.Object, e As System.EventArgs) Handles btn_Select.Click
        With FileDialog1
            .Filter = "*|*.*"


            .FileName = ""
            .ShowDialog()
        End With

        ' FileName is cleared before the dialog opens, so if no file is chosen it stays empty and
        ' the existing path is kept.
        If FileDialog1.FileName <> "" Then
            txtSelectedfile.Text = FileDialog1.FileName
        End If

    End Sub
End Class
