' Lets the user pick an OpenSpace client from a Janus grid and links that client to the client
' detail taken from the passed file info. On load the form sets up its buttons from a bit mask,
' then fills the grid through clsClientManager. Choosing a row with Select or a double-click loads
' or creates the local client record, saves it, writes its details to the client store or to the
' other client details, and closes the form. Add opens a second dialog, resyncs the lists,
' refreshes the grid and links the new row the same way. After the form closes, callers read
' ClientName, which is empty when nothing was linked.
Imports ClientManager_BLL
Imports System.ServiceModel
Imports Janus.Windows.GridEX

Public Class frmClientsOnOpenspace

    Private m_PartnerUsername As String = String.Empty
    Private m_PartnerPassword As String = String.Empty
    ''' <summary>
    ''' Bit mask for the buttons: bit 1 renames Cancel to Close, bit 2 hides Select and moves Add
    ''' into its place, and bit 4 hides Add. For example, 3 gives a Close button with Add in
    ''' Select's position.
    ''' </summary>
    Private m_Buttons As Long = 0
    Private m_PMRepID As String = String.Empty
    ''' <summary>
    ''' Taken from the file info at construction; SelectClient and btn_Add_Click fill it in and save
    ''' it.
    ''' </summary>
    Private m_Client As clsClientDetail
    Private m_FileInfo As clsFileInfo
    ''' <summary>
    ''' Set only when a client is linked, so it stays empty on Cancel or on an error close.
    ''' </summary>
    Private m_UseClientName As String = String.Empty
    ''' <summary>
    ''' Supplied by the caller. When false, RefreshData shows the credentials message, which takes
    ''' priority over any retrieval error.
    ''' </summary>
    Private m_ListsSynced As Boolean = False

    Public ReadOnly Property ClientName() As String
        Get
            Return m_UseClientName
        End Get
    End Property

    Public Sub New(ByRef pFileinfo As clsFileInfo, pPartnerUsername As String, pPartnerPassword As String, pButtons As Long, pListsSynced As Boolean)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_PartnerUsername = pPartnerUsername
        m_PartnerPassword = pPartnerPassword
        m_Buttons = pButtons
        m_PMRepID = String.Empty
        m_FileInfo = pFileinfo
        m_Client = pFileinfo.Client
        m_ListsSynced = pListsSynced
    End Sub

    ''' <summary>
    ''' Same as the other overload, but this one also keeps a PM rep ID.
    ''' </summary>
    Public Sub New(ByRef pFileinfo As clsFileInfo, pPartnerUsername As String, pPartnerPassword As String, pButtons As Long, pPMRepID As String, pListsSynced As Boolean)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_PartnerUsername = pPartnerUsername
        m_PartnerPassword = pPartnerPassword
        m_Buttons = pButtons
        m_PMRepID = pPMRepID
        m_FileInfo = pFileinfo
        m_Client = pFileinfo.Client
        m_ListsSynced = pListsSynced
    End Sub

    Private Sub frmClientsOnOpenspace_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor

        ' The buttons are arranged before the grid is filled, so the layout is already right while
        ' data loads.
        SetTheButtons()

        RefreshData()

        Me.Cursor = Cursors.Default

    End Sub

    Private m_List As List(Of clsClientDetail)
    ''' <summary>
    ''' Passed to the client manager calls, and read by RefreshData after the fetch to decide which
    ''' message to show.
    ''' </summary>
    Private m_Errored As Boolean = False

    Private Sub RefreshData()

        Try

            ' The grid is unbound first so that it binds again to the newly fetched list.
            grd_ClientList.DataSource = Nothing

            m_List = clsClientManager.GetPMOpenspaceClientDetails(m_Errored, True, True)

            grd_ClientList.DataSource = m_List

            If m_ListsSynced = False Then
                Label1.Text = "Unable to syncronise with BRAROZO OpenSpace. Please check your BRAROZO OpenSpace credentials."
                Label1.Visible = True
            ElseIf m_Errored = True Then
                Label1.Text = "Error retreiving OpenSpace client details. Please check your network/internet connection."
                Label1.Visible = True
            Else
                Label1.Visible = False
            End If

        Catch ex As Exception
            ' Any failure is reported with code 31 and the form closes without a selection.
            clsFaultAndExceptionManager.ExceptionHandler(ex, 31, False)
            Me.Close()
            Exit Sub
        End Try

    End Sub

    Private Sub btn_Cancel_Click(sender As System.Object, e As System.EventArgs) Handles btn_Cancel.Click
        m_UseClientName = String.Empty
        Me.Close()
    End Sub

    Private Sub btn_Select_Click(sender As System.Object, e As System.EventArgs) Handles btn_Select.Click
        SelectClient()
    End Sub

    Private Sub grd_ClientList_DoubleClick(sender As Object, e As System.EventArgs) Handles grd_ClientList.DoubleClick
        SelectClient()
    End Sub

    Private Sub SelectClient()

        ' Only data record rows count; no current row, or a non-record row, leaves the form open.
        If grd_ClientList.CurrentRow IsNot Nothing Then
            If grd_ClientList.CurrentRow.RowType = Janus.Windows.GridEX.RowType.Record Then

                m_UseClientName = grd_ClientList.CurrentRow.Cells("ClientName").Value
                m_Client.Load(grd_ClientList.CurrentRow.Cells("ClientCompanyIdentifier").Value, m_FileInfo.Product)
                ' A RefNo of 0 after Load is treated as no local record, so the fields are copied
                ' from the grid row with BRAROZO type and internal ID set to "0", then saved.
                If m_Client.RefNo = 0 Then
                    m_Client.ClientCompanyGUID = grd_ClientList.CurrentRow.Cells("ClientCompanyIdentifier").Value
                    m_Client.OpenspaceUsername = grd_ClientList.CurrentRow.Cells("ClientName").Value
                    m_Client.BRAROZOVisibleID = grd_ClientList.CurrentRow.Cells("BRAROZOVisibleID").Value
                    m_Client.BRAROZOClientType = "0"
                    m_Client.BRAROZOInternalID = "0"
                    m_Client.ClientConsentGiven = grd_ClientList.CurrentRow.Cells("eApprovalClientConsentGiven").Value
                    m_Client.Status = grd_ClientList.CurrentRow.Cells("ClientStatus").Value
                    m_Client.RefNo = grd_ClientList.CurrentRow.Cells("Refno").Value
                    m_Client.Save()
                End If

                ' Both branches pass the file info's RepID.
                If m_Client.ExistsInClientStore = True Then
                    m_Client.SaveBRAROZODetailToClientStore(m_FileInfo.RepID)
                Else
                    m_Client.SaveBRAROZODetailsToOtherClientDetails(m_FileInfo.RepID)
                End If

                Me.Close()

            End If
        End If

    End Sub

    Private Sub btn_Add_Click(sender As System.Object, e As System.EventArgs) Handles btn_Add.Click

        ' The add dialog is prefilled with the current client's name, ID, email, forename and
        ' surname.
        Dim Dialog As frmAddClientToOpenspace = New frmAddClientToOpenspace(m_PartnerUsername, m_PartnerPassword, m_Client.Name, m_Client.ClientID, m_Client.Email, m_Client.Forename, m_Client.Surname)

        Dialog.ShowDialog()

        ' If the dialog is cancelled or fails, this form stays open.
        If Dialog.Success Then

            'sync lists
            clsClientManager.SyncClientLists(m_PartnerUsername, m_PartnerPassword, True, m_Errored)

            ' Refresh list
            RefreshData()

            'Get the rowindex of the row that was added
            Dim RowFound As Boolean = grd_ClientList.Find(New GridEXFilterCondition(grd_ClientList.RootTable.Columns("ClientCompanyIdentifier"), Janus.Windows.GridEX.ConditionOperator.Equal, Dialog.ClientCompanyIdentifier), 0, 1)

            ' The local record is only updated when the search finds the new client's row.
            If RowFound AndAlso grd_ClientList.CurrentRow IsNot Nothing Then

                ' The code relies on Find making the matching row the current row.
                m_UseClientName = grd_ClientList.CurrentRow.Cells("ClientName").Value

                grd_ClientList.Select()

                m_Client.ClientCompanyGUID = Dialog.ClientCompanyIdentifier
                m_Client.OpenspaceUsername = grd_ClientList.CurrentRow.Cells("ClientName").Value
                m_Client.BRAROZOVisibleID = grd_ClientList.CurrentRow.Cells("BRAROZOVisibleID").Value
                m_Client.BRAROZOClientType = "0"
                m_Client.BRAROZOInternalID = "0"
                m_Client.ClientConsentGiven = grd_ClientList.CurrentRow.Cells("eApprovalClientConsentGiven").Value
                m_Client.Status = grd_ClientList.CurrentRow.Cells("ClientStatus").Value
                m_Client.RefNo = grd_ClientList.CurrentRow.Cells("Refno").Value
                m_Client.Save()

                If m_Client.ExistsInClientStore = True Then
                    m_Client.SaveBRAROZODetailToClientStore(m_FileInfo.RepID)
                Else
                    m_Client.SaveBRAROZODetailsToOtherClientDetails(m_FileInfo.RepID)
                End If

            End If

            ' The form closes even when the new row was not found, so ClientName can stay empty
            ' after a successful add.
            Me.Close()

        End If

        ' The dialog is disposed only after its Success and ClientCompanyIdentifier values have
        ' been read.
        Dialog.Dispose()
        Dialog = Nothing

    End Sub

    Private Sub SetTheButtons()

        ' For a Long, comparing with Nothing means comparing with zero, so a mask of 0 leaves
        ' every button as designed. Each bit is tested on its own.
        If m_Buttons <> Nothing Then

            With Me
                If (m_Buttons And 1L) <> Nothing Then
                    btn_Cancel.Text = "Close"
                End If

                ' For example, with a mask of 6 both bits 2 and 4 apply: Select is hidden and Add
                ' is moved and then hidden too, leaving only Cancel.
                If (m_Buttons And 2L) <> Nothing Then
                    btn_Add.Left = btn_Select.Left
                    btn_Select.Visible = False
                End If

                If (m_Buttons And 4L) <> Nothing Then
                    btn_Add.Visible = False
                End If
            End With

        End If

    End Sub
End Class
