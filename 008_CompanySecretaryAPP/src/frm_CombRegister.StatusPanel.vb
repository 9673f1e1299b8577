' Extends the frm_CombRegister form with one status bar panel field, declared WithEvents so that
' methods elsewhere in the partial class can handle its events through Handles clauses.
#Region "Imports"
Imports ClientManager_BLL
Imports ClientManager_BLL.DownloadData
Imports ClientManager_DAL
Imports ClientManager_BLL.ListOperations
Imports Janus.Windows.GridEX
Imports ClientManager_BLL.Classes
Imports ClientManager_DAL.Classes
Imports CompanySecretary_APP.Classes
Imports Janus.Windows.EditControls
Imports Janus.Windows.CalendarCombo
Imports ClientManager_BLL.CompaniesBLL
Imports ClientManager_BLL.BLStatics
Imports ClientManager_BLL.SystemInformation
Imports ClientManager_DAL.ClientManagerServiceReference
Imports ClientManager_DAL.CompaniesDAL
Imports ClientManager_DAL.SharedDataStatics
Imports System.ServiceModel

#End Region

Partial Public Class frm_CombRegister
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Protected Friend lets derived forms and any code in the same assembly reach this panel.
    ''' </summary>
    Protected Friend WithEvents pnlStatus As Janus.Windows.Ribbon.StatusBarPanel
End Class
