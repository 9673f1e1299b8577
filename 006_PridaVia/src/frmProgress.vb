' Shows a progress window that starts printing from a template as soon as it appears, passing
' itself to the context's PrintOut. The caller must set ProgramContext, TemplatePath, OutPutPath
' and lmaxletters before showing the form. Message must be set before Load to be displayed.
Imports AEShared

Public Class frmProgress

    Private m_Message As String = String.Empty
    Public Property TemplatePath As String = String.Empty
    Public Property OutPutPath As String = String.Empty
    Public Property ProgramContext As AEShared.IContext
    Public Property lmaxletters As Long

    Public Property Message() As String
        Get
            Return m_Message
        End Get
        Set(ByVal value As String)
            Try
                m_Message = value
            Catch ex As Exception
                Throw ex
            End Try
        End Set
    End Property

    Private Sub frmProgress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.SuspendLayout()
            ' An empty or unset message leaves the label's designer text in place.
            If Not String.IsNullOrEmpty(m_Message) Then
                lblMessage.Text = m_Message
                Refresh()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            Me.ResumeLayout()
        End Try
    End Sub

    Private Sub frmProgress_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        ' PrintOut runs on the UI thread during Shown, so the form is already visible while
        ' printing is under way.
        ProgramContext.PrintOut(TemplatePath, Me)

        ' The summary appears only after PrintOut returns and only when a positive letter count
        ' was supplied.
        If lmaxletters > 0 Then
            MsgBox(lmaxletters & " letters have been generated and can be found in the folder " & vbCrLf & OutPutPath, , "Information")
        End If

    End Sub


End Class
