' Stand-in for the loader helper shipped as source with Redemption (the business layer keeps it
' under its own namespace ClientManager_BLL.Redemption): it creates the Redemption objects.
Namespace ClientManager_BLL.Redemption

    Public NotInheritable Class RedemptionLoader

        Public Shared Function new_SafeMailItem() As Global.Redemption.SafeMailItem
            Return New Global.Redemption.SafeMailItem
        End Function

        Public Shared Function new_MAPIUtils() As Global.Redemption.MAPIUtils
            Return New Global.Redemption.MAPIUtils
        End Function

    End Class

End Namespace
