Partial Class frm_Client
	Inherits System.Windows.Forms.Form

	Friend WithEvents RbnClients As Janus.Windows.Ribbon.Ribbon
	Friend WithEvents rbtClients As Janus.Windows.Ribbon.RibbonTab
	Friend WithEvents bst_History As Janus.Windows.Ribbon.BackstageTab
	Friend WithEvents bst_Settings As Janus.Windows.Ribbon.BackstageTab
	Friend WithEvents bst_Backup As Janus.Windows.Ribbon.BackstageTab
	Friend WithEvents bst_PracticeDetails As Janus.Windows.Ribbon.BackstageTab
	Friend WithEvents bst_Registrations As Janus.Windows.Ribbon.BackstageTab
	Friend WithEvents bst_Users As Janus.Windows.Ribbon.BackstageTab
	Friend WithEvents bt_Help As Janus.Windows.Ribbon.ButtonCommand
	Friend WithEvents bt_Options As Janus.Windows.Ribbon.ButtonCommand
	Friend WithEvents bt_Exit As Janus.Windows.Ribbon.ButtonCommand
	Friend WithEvents bt_Switch As Janus.Windows.Ribbon.ButtonCommand
	Friend WithEvents RibbonGroup1 As Janus.Windows.Ribbon.RibbonGroup
	Friend WithEvents ddc_Columns As Janus.Windows.Ribbon.DropDownCommand
	Friend WithEvents dd_ColCode As Janus.Windows.Ribbon.DropDownCommand
	Friend WithEvents dd_ColName As Janus.Windows.Ribbon.DropDownCommand
	Friend WithEvents dd_ColTitle As Janus.Windows.Ribbon.DropDownCommand
	Friend WithEvents dd_ColForename As Janus.Windows.Ribbon.DropDownCommand
	Friend WithEvents dd_ColSurname As Janus.Windows.Ribbon.DropDownCommand
	Friend WithEvents dd_ColContact As Janus.Windows.Ribbon.DropDownCommand
	Friend WithEvents dd_ColPhone As Janus.Windows.Ribbon.DropDownCommand
	Friend WithEvents dd_ColEmail As Janus.Windows.Ribbon.DropDownCommand
	Friend WithEvents dd_ColFax As Janus.Windows.Ribbon.DropDownCommand
	Friend WithEvents dd_ColType As Janus.Windows.Ribbon.DropDownCommand
	Friend WithEvents dd_ColMobile As Janus.Windows.Ribbon.DropDownCommand
	Friend WithEvents dd_ColWeb As Janus.Windows.Ribbon.DropDownCommand
	Friend WithEvents dd_ColAssigned As Janus.Windows.Ribbon.DropDownCommand
	Friend WithEvents dd_ColType2 As Janus.Windows.Ribbon.DropDownCommand
	Friend WithEvents dd_ColStatus As Janus.Windows.Ribbon.DropDownCommand
	Friend WithEvents dd_ColBusName As Janus.Windows.Ribbon.DropDownCommand
	Friend WithEvents dd_ColVATNo As Janus.Windows.Ribbon.DropDownCommand
	Friend WithEvents dd_ColUTR As Janus.Windows.Ribbon.DropDownCommand
	Friend WithEvents RibbonGroup2 As Janus.Windows.Ribbon.RibbonGroup
	Friend WithEvents bt_ViewClients As Janus.Windows.Ribbon.ButtonCommand
	Friend WithEvents bt_ViewCompanyType As Janus.Windows.Ribbon.ButtonCommand
	Friend WithEvents bt_ViewJobs As Janus.Windows.Ribbon.ButtonCommand
	Friend WithEvents RibbonGroup3 As Janus.Windows.Ribbon.RibbonGroup
	Friend WithEvents bt_Open As Janus.Windows.Ribbon.ButtonCommand
	Friend WithEvents bt_Delete As Janus.Windows.Ribbon.ButtonCommand
	Friend WithEvents RibbonTab2 As Janus.Windows.Ribbon.RibbonTab
	Friend WithEvents dg_Clients As Janus.Windows.GridEX.GridEX
	Friend WithEvents BackstageTabControl1 As Janus.Windows.Ribbon.BackstageTabControl
	Friend WithEvents BackstageTabControl2 As Janus.Windows.Ribbon.BackstageTabControl
	Friend WithEvents BackstageTabControl3 As Janus.Windows.Ribbon.BackstageTabControl
End Class
