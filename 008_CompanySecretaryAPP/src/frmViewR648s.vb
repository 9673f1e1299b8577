Imports ClientManager_BLL
Imports CompanySecretary_APP.CHOutput

''' <summary>
''' 64-8 submissions. In the Database view it lists the submissions the caller binds to
''' grd_R64_8s. In the Submissions view it sends the request in oR64_8Details to HMRC when shown:
''' the request, then polls while HMRC acknowledges, then records the result for the client and
''' removes the reply from the gateway; the steps are written to rtbSubmissionStatus.
''' </summary>
Public Class frmViewR648s

    Public Enum R64_8View
        Submissions
        Database
    End Enum

    ''' <summary>Seconds between two polls.</summary>
    Private Const PollInterval As Integer = 5
    ''' <summary>Polls before the submission is given up.</summary>
    Private Const MaxPolls As Integer = 12

    Public Property View As R64_8View = R64_8View.Database

    Public Property oR64_8Details As CHOutput_64_8Details

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager

    End Sub

    Private Sub Status(ByVal sText As String)
        rtbSubmissionStatus.AppendText(sText & vbCrLf)
        rtbSubmissionStatus.Refresh()
    End Sub

    Private Sub frmViewR648s_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If View <> R64_8View.Submissions OrElse oR64_8Details Is Nothing Then Exit Sub
        btn_Close.Enabled = False
        Try
            Submit()
        Catch ex As Exception
            Status("The submission stopped: " & ex.Message)
        Finally
            pbarR648.Value = pbarR648.Maximum
            btn_Close.Enabled = True
        End Try
    End Sub

    ''' <summary>The message's stage and qualifier, with the details read into its dictionary again.</summary>
    Private Sub Stage(ByVal eStage As Utility.SubmissionStage, ByVal sQualifier As String)
        oR64_8Details.SubmissionStage = eStage
        oR64_8Details.Qualifier = sQualifier
        oR64_8Details.SetDictionary()
    End Sub

    Private Sub Submit()
        Dim sQualifier As String
        Dim iPolls As Integer = 0

        pbarR648.Maximum = MaxPolls + 3
        If Not oR64_8Details.Validate() Then
            Status("The details of the 64-8 are not complete; nothing was sent. " & oR64_8Details.Message)
            Exit Sub
        End If
        oR64_8Details.DeleteExistingXMLFiles()
        Stage(Utility.SubmissionStage.Submit, "request")
        Status(oR64_8Details.GenerateRequest())
        Status(oR64_8Details.SendXMLToHMRC(Utility.SubmissionStage.Submit))
        sQualifier = oR64_8Details.ReadHMRCResponse()
        pbarR648.Value = 1

        ' HMRC acknowledges first; the answer is polled for at the end point it gave.
        Do While sQualifier = "acknowledgement" AndAlso iPolls < MaxPolls
            iPolls += 1
            Status("Waiting for HMRC ...")
            Dim sw As Stopwatch = Stopwatch.StartNew()
            Do While sw.ElapsedMilliseconds < PollInterval * 1000
                Application.DoEvents()
            Loop
            ' The poll asks for the answer under the correlation ID of the acknowledgement.
            Stage(Utility.SubmissionStage.Poll, "poll")
            oR64_8Details.GeneratePoll()
            oR64_8Details.SendXMLToHMRC(Utility.SubmissionStage.Poll)
            sQualifier = oR64_8Details.ReadHMRCResponse()
            pbarR648.Value = 1 + iPolls
        Loop

        Select Case sQualifier
            Case "response"
                Dim lRef As Long = General_SelectedClient.RefNo
                Select Case oR64_8Details.SubmissionType
                    Case Utility.SubmissionType.Activate
                        oR64_8Details.SaveActivation(lRef)
                    Case Utility.SubmissionType.DeActivate
                        oR64_8Details.SaveDeActivation(lRef)
                    Case Utility.SubmissionType.Submit, Utility.SubmissionType.SubmitAuthorise
                        oR64_8Details.SaveSubmission(lRef)
                End Select
                Status("HMRC accepted the request. " & oR64_8Details.Message)
            Case "error"
                Status("HMRC rejected the request:")
                If oR64_8Details.ListOfErrors IsNot Nothing Then
                    For Each oError As XMLError In oR64_8Details.ListOfErrors
                        Status(oError.Number & " " & oError.Message)
                    Next
                End If
            Case Else
                Status("HMRC has not answered yet; look at the status of the 64-8 later.")
                Exit Sub
        End Select

        ' The answer has been read: it is removed from the gateway.
        Stage(Utility.SubmissionStage.Delete, "request")
        oR64_8Details.GenerateDelete()
        oR64_8Details.SendXMLToHMRC(Utility.SubmissionStage.Delete)
        oR64_8Details.ReadHMRCResponse()
    End Sub

End Class
