Partial Class frm_CombRegister
    Inherits System.Windows.Forms.Form

    Friend WithEvents UiBtn_Activate As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents bt_Close As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rGrp_Move As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents btn_Back As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents btn_Next As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents BtArchive As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rGrp_Control As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents rbtn_Save As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rGrp_Edit As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents rbtn_Add As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rbtn_Edit As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rbtn_Delete As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rbtn_AllAddress As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rbtn_Template As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents rbtn_DD_Add As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents lblYearEndWarn As System.Windows.Forms.Label
    Friend WithEvents lblNextAccWarning As System.Windows.Forms.Label
    Friend WithEvents ddc_64_8Submit As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_64_8Corporation As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_EmployerPAYE As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_CIS As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_64_8CTAuthorise As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_64_8CTReAuthorise As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_64_8CTActivate As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_64_8CTDeActivate As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_64_8CTStatus As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_PAYEAuthorise As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_PAYEReAuthorise As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_PAYEActivate As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_PAYEDeActivate As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_PAYEStatus As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_CISAuthorise As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_CISReAuthorise As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_CISActivate As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_CISDeActivate As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_CISStatus As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents ddc_ViewAllSubmissions As Janus.Windows.Ribbon.DropDownCommand
    Friend WithEvents rgrp_R64_8 As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents ddc_64_8SA As Janus.Windows.Ribbon.DropDownCommand
End Class
