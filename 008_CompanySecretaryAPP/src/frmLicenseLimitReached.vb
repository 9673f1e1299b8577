''' <summary>
''' Shows a dialog naming a product whose license limit was reached, with a link that opens a
''' brochure and a close button. Set Product before the form loads, because the Load handler copies
''' it into the label.
''' </summary>
Public Class frmLicenseLimitReached

    Private m_Product As String

    Public Property Product() As String
        Get
            Return m_Product
        End Get
        Set(ByVal value As String)
            m_Product = value
        End Set
    End Property

    Private Sub llblBrochure_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblBrochure.LinkClicked
        ' Hands the address to the operating system, which opens it with its default handler.
        System.Diagnostics.Process.Start("http://www.software.example/images/brochure.pdf")
    End Sub

    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

    Private Sub frmLicenseLimitReached_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The label is filled once here, so changing Product after the form is shown leaves it
        ' stale.
        lblProduct.Text = m_Product
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager

        ' Add any initialization after the InitializeComponent() call.

    End Sub

End Class
