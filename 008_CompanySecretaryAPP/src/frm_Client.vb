' Declares part of the client form: disposal of its designer component container, ribbon command
' fields that raise events, and form-level state for the view, paging position, selected reference
' number and archive flag. The Dim fields are private to the form and shared by all its partial
' parts.
#Region "Option Statements"
Option Strict On
Option Explicit On
#End Region

#Region "Imports Statements"
Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.Environment
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.ComponentModel.DataAnnotations.Schema

Imports ClientManager_DAL

Imports Janus.Windows.CalendarCombo
Imports Janus.Windows.GridEX
Imports Janus.Windows.UI

Imports ClientManager_BLL
Imports Janus.Windows.Ribbon
Imports ClientManager_BLL.BudgetUnlock
Imports Janus.Windows.Schedule
Imports ClientManager_BLL.ManageAdviser
Imports ClientManager_BLL.SystemSettings
Imports ClientManager_BLL.FIUser
Imports ClientManager_BLL.FIGroupMail
Imports ClientManager_BLL.ManageDebtRecovery
Imports Janus.Windows.Common

Imports System.ServiceModel
Imports Janus.Data

#End Region


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_Client
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally runs the base form's disposal even if disposing the container throws.
        Try
            ' The container is disposed only on explicit disposal, not from finalization, and only
            ' if it was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods bind to these commands' events through Handles clauses.
    ''' </summary>
    Friend WithEvents rbtn_DistributionGroups As ButtonCommand
    Friend WithEvents btn_DataMining As ButtonCommand
    Friend WithEvents btn_CMOutlook As ButtonCommand
    Friend WithEvents ddc_DeleteOption As DropDownCommand
    Friend WithEvents ddc_Delete As DropDownCommand
    Friend WithEvents ddc_BulkDelete As DropDownCommand
    Friend WithEvents btn_Export As ButtonCommand

#Region "Declarations"


    ''' <summary>
    ''' Class-level Dim fields are private to the form and keep their values between event handlers.
    ''' </summary>
    Dim sView As String

    'Paging

    Dim iSelectedindex As Integer
    Dim iFirstRow As Integer
    Dim m_SelectedRefNo As Long

    Dim m_ShowArchived As Boolean

    Dim m_TotalPages As Long

    Dim m_lBitCheck As Long
#End Region

End Class
