' Stand-in for the product registration control (the ActiveX "RegisterControl.RegControl" that FrmReg
' hosts through its AxHost wrapper AxRegisterControl.AxRegControl). The control and the registration
' service behind it can't be had here, and Mono can't create an AxHost, so this plain control takes
' its place on the form: it registers nothing and says so. Only the members the program calls.
Imports System.ComponentModel
Imports System.Drawing

Namespace AxRegisterControl

    Public Class AxRegControl
        Inherits UserControl
        Implements ISupportInitialize

        Private ReadOnly mMessage As New Label

        Public Sub New()
            mMessage.Dock = DockStyle.Fill
            mMessage.TextAlign = ContentAlignment.MiddleCenter
            Controls.Add(mMessage)
        End Sub

        ''' <summary>The control's saved state from the form's resources; the stand-in keeps none.</summary>
        <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
        Public Property OcxState As AxHost.State

        ''' <summary>Opens the registration page (called from the form's Load).</summary>
        Public Sub init()
            mMessage.Text = "Product registration can't be reached from this computer." & vbCrLf & "No product has been registered."
        End Sub

        ''' <summary>Closes the registration page (called from the form's FormClosing).</summary>
        Public Sub Closeinit()
            mMessage.Text = String.Empty
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
