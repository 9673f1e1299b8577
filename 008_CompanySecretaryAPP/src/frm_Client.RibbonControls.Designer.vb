Partial Class frm_Client
    Inherits System.Windows.Forms.Form

    Friend WithEvents BackstageTabControl4 As Janus.Windows.Ribbon.BackstageTabControl
    Friend WithEvents BackstageTabControl5 As Janus.Windows.Ribbon.BackstageTabControl
    Friend WithEvents BackstageTabControl6 As Janus.Windows.Ribbon.BackstageTabControl
    Friend WithEvents IList_Grid As System.Windows.Forms.ImageList
    Friend WithEvents bt_Create As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents dd_CreateIndividual As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents dd_CreateCoShares As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents dd_CreateCoGuarantee As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents dd_CreatePartner As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents dd_CreateLLP As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents dd_CreateTrust As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents dd_CreateSole As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents dd_CreateOther As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents IlstCompany As System.Windows.Forms.ImageList
    Friend WithEvents RibbonGroup4 As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents btn_ExcelExport As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents btn_Print As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents btn_Comms As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents dd_Letter As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents dd_Email As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents btn_Archive As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents RibbonGroup5 As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents btn_ShowReminders As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents sfd_Client As System.Windows.Forms.SaveFileDialog
    Friend WithEvents grd_Export As Janus.Windows.GridEX.Export.GridEXExporter
    Friend WithEvents grd_Printer As Janus.Windows.GridEX.GridEXPrintDocument
    Friend WithEvents ppd_Clients As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDialogClients As System.Windows.Forms.PrintDialog
    Friend WithEvents rGrp_Addins As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents rbtn_Word As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rbtn_Reset As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents dd_CreateCharity As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents dd_CreateCharityIncorporated As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents dd_CreateCharityUnincorporated As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents dd_CreateCharitableTrust As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents dd_CreateContact As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents dd_CreateContactIndividual As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents dd_CreateContactBusiness As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents bt_ViewContacts As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rbtn_Openspace As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rgrp_Openspace As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents rbtn_ChangeEntity As Janus.Windows.Ribbon.ButtonCommand
End Class
