' Stand-in for the Redemption library: a safe mail item wraps an Outlook mail item (its recipients
' and its sending), and MAPIUtils delivers queued mail. Over the Outlook stand-in a sent item is
' already in the local drop folder, so delivery has nothing left to do.
Imports Microsoft.Office.Interop

Namespace Redemption

    Public Class SafeMailItem

        ''' <summary>The Outlook mail item this safe item works on.</summary>
        Public Property Item As Object

        Public ReadOnly Property Recipients As Outlook.Recipients
            Get
                Return CType(Item, Outlook.MailItem).Recipients
            End Get
        End Property

        Public Sub Send()
            CType(Item, Outlook.MailItem).Send()
        End Sub

    End Class

    Public Class MAPIUtils

        Public Sub DeliverNow()
        End Sub

    End Class

End Namespace
