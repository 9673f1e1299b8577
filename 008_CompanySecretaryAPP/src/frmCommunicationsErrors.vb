' Lists clients that lack an email address or a salutation, taken from two lists the caller sets
' before the form loads. On Load, Init merges both lists into grid rows, hides the grid column for
' an empty list and binds the grid, then SetButtons shows and repositions the buttons. The caller
' reads RemoveEmails or RemoveSalutations after the form closes to learn which remove button
' closed it. Print turns the same rows into a Crystal report shown in a viewer dialog.
Imports ClientManager_BLL

Public Class frmCommunicationsErrors


#Region "Inner Class"
   ''' <summary>
   ''' One grid and report row; NoEmail and NoSalutation are both True when a client's RefNo appears
   ''' in both input lists.
   ''' </summary>
   Private Class ClientSelectionErrors
      Property RefNo As Long
      Property ClientID As String
      Property Name As String
      Property NoEmail As Boolean
      Property NoSalutation As Boolean

      Public Sub New()

      End Sub
   End Class
#End Region

#Region "Member Data"

   ''' <summary>
   ''' Filled only by Init, so it stays empty until Load has run.
   ''' </summary>
   Private m_Errors As List(Of ClientSelectionErrors) = New List(Of ClientSelectionErrors)
   Private m_NoEmailClients As List(Of stcSelectedClients)
   Private m_NoSalutationClients As List(Of stcSelectedClients)
   ''' <summary>
   ''' When True, Init skips the salutation list; SetButtons does not read this flag.
   ''' </summary>
   Private m_JustEmails As Boolean = False
   ''' <summary>
   ''' Set only by btn_RemoveNoEmails_Click, just before the form closes.
   ''' </summary>
   Private m_remove As Boolean = False
   Private m_RemoveSals As Boolean = False
#End Region

#Region "Parameters"

   ''' <summary>
   ''' Read by Init during Load, so it must be assigned before the form is shown.
   ''' </summary>
   Public Property NoEmailClients() As List(Of stcSelectedClients)
      Get
         Return m_NoEmailClients
      End Get
      Set(ByVal value As List(Of stcSelectedClients))
         m_NoEmailClients = value
      End Set
   End Property

   Public Property NoSalutationClients() As List(Of stcSelectedClients)
      Get
         Return m_NoSalutationClients
      End Get
      Set(ByVal value As List(Of stcSelectedClients))
         m_NoSalutationClients = value
      End Set
   End Property

   Public Property JustEmails() As Boolean
      Get
         Return m_JustEmails
      End Get
      Set(ByVal value As Boolean)
         m_JustEmails = value
      End Set
   End Property


   ''' <summary>
   ''' Each remove button closes the form, so at most one of the two Remove flags becomes True per
   ''' showing.
   ''' </summary>
   Public ReadOnly Property RemoveEmails() As Boolean
      Get
         Return m_remove
      End Get
   End Property

   Public ReadOnly Property RemoveSalutations() As Boolean
      Get
         Return m_RemoveSals
      End Get

   End Property


#End Region

#Region "FormEvents"

   Public Sub New()

      ' This call is required by the Windows Form Designer.
      InitializeComponent()
      Me.Icon = My.Resources.PracticeManager
      ' Add any initialization after the InitializeComponent() call.

   End Sub

   Private Sub frmCommunicationsErrors_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
      Me.Init()
   End Sub

#End Region

#Region "Misc"


   Private Sub Init()
      Dim lngID As Long = 0
      Dim clsError As ClientSelectionErrors
      Dim blnFound As Boolean = False


      ' A Nothing or empty list adds no rows and hides the NoEmail column.
      If ((Not Me.m_NoEmailClients Is Nothing) AndAlso Me.m_NoEmailClients.Count > 0) Then

         For Each mStruc As stcSelectedClients In Me.m_NoEmailClients
            clsError = New ClientSelectionErrors
            clsError.RefNo = mStruc.Refno
            clsError.Name = mStruc.ClientName
            clsError.ClientID = mStruc.ClientID
            clsError.NoEmail = True
            clsError.NoSalutation = False
            Me.m_Errors.Add(clsError)

            clsError = Nothing
         Next
      Else
         Me.grd_Errors.RootTable.Columns("NoEmail").Visible = False
      End If

      If Not Me.m_JustEmails Then
         If ((Not Me.m_NoSalutationClients Is Nothing) AndAlso Me.m_NoSalutationClients.Count > 0) Then

            For Each mStruc As stcSelectedClients In Me.m_NoSalutationClients
               blnFound = False
               ' A match is possible only when no-email rows were added; for example, RefNo 42 in
               ' both lists ends as one row with both flags True instead of two rows.
               If Me.m_NoEmailClients IsNot Nothing AndAlso Me.m_NoEmailClients.Count > 0 Then
                  lngID = mStruc.Refno

                  ' Find returns the first row with that RefNo, or Nothing.
                  clsError = Me.m_Errors.Find(Function(x) x.RefNo = lngID)

                  If Not clsError Is Nothing Then
                     blnFound = True
                  Else
                     clsError = New ClientSelectionErrors
                  End If

               Else
                  clsError = New ClientSelectionErrors
               End If

               If blnFound Then
                  clsError.NoSalutation = True
               Else
                  clsError.RefNo = mStruc.Refno
                  clsError.Name = mStruc.ClientName
                  clsError.ClientID = mStruc.ClientID
                  clsError.NoEmail = False
                  clsError.NoSalutation = True
                  Me.m_Errors.Add(clsError)
               End If
               clsError = Nothing
            Next
         Else
            Me.grd_Errors.RootTable.Columns("NoSalutation").Visible = False
         End If

      Else
         Me.grd_Errors.RootTable.Columns("NoSalutation").Visible = False
      End If

      ' Bound after both loops so the grid shows the merged list.
      Me.grd_Errors.DataSource = Me.m_Errors

      SetButtons()

   End Sub

   ''' <summary>
   ''' Hides the remove button for each empty list and moves the remaining buttons left into freed
   ''' slots.
   ''' </summary>
   Private Sub SetButtons()

      If Me.m_NoEmailClients Is Nothing OrElse Me.m_NoEmailClients.Count = 0 Then
         Me.btn_RemoveNoEmails.Visible = False

      Else
         Me.btn_RemoveNoEmails.Visible = True
      End If
      If Me.m_NoSalutationClients Is Nothing OrElse Me.m_NoSalutationClients.Count = 0 Then
         Me.btn_RemoveSals.Visible = False
         Me.btn_Print.Left = Me.btn_RemoveSals.Left
      Else
         ' With no no-email clients, Print takes btn_RemoveSals' old position and btn_RemoveSals
         ' takes btn_RemoveNoEmails' position.
         If Not Me.btn_RemoveNoEmails.Visible Then
            Me.btn_Print.Left = Me.btn_RemoveSals.Left
            Me.btn_RemoveSals.Left = Me.btn_RemoveNoEmails.Left
         End If
         Me.btn_RemoveSals.Visible = True
      End If

   End Sub
#End Region


   Private Sub btn_Close_Click(sender As System.Object, e As System.EventArgs) Handles btn_Close.Click
      Me.Close()
   End Sub

   Private Sub btn_RemoveNoEmails_Click(sender As System.Object, e As System.EventArgs) Handles btn_RemoveNoEmails.Click

      m_remove = True
      Me.Close()
   End Sub

   Private Sub btn_Print_Click(sender As System.Object, e As System.EventArgs) Handles btn_Print.Click
      Dim dt As ds_Crystal.ClientAndErrorStringDataTable = New ds_Crystal.ClientAndErrorStringDataTable
      Dim rpt As CrystalDecisions.CrystalReports.Engine.ReportDocument = New CrystalDecisions.CrystalReports.Engine.ReportDocument
      Dim frm As FrmViewer = New FrmViewer
      Dim strError As String = String.Empty
      Dim ReportName As String = "clientanderror.rpt"
      Dim exportPath As String = GetRegStringReportsPath() & ReportName


      If Me.m_Errors IsNot Nothing And m_Errors.Count > 0 Then


         Me.Cursor = Cursors.WaitCursor

         For Each cls As ClientSelectionErrors In Me.m_Errors

            ' Both flags give "No email address and salutation.", only NoSalutation gives "No
            ' salutation.", and only NoEmail gives "No email address".
            If cls.NoEmail Then strError = "No email address"
            If cls.NoSalutation Then
               If Not String.IsNullOrEmpty(strError) Then
                  strError = strError & " and salutation."
               Else
                  strError = "No salutation."
               End If
            End If

            dt.Rows.Add(New Object() {cls.ClientID, cls.Name, strError})
            ' Cleared so the next row does not start with this row's text.
            strError = String.Empty

         Next

         ' The report file path is the registry reports folder followed by ReportName.
         rpt.Load(exportPath)
         rpt.SetDataSource(dt.CopyToDataTable)

         frm.crviewer.ReportSource = rpt


         ' Modal, so the viewer and the report are released only after the user closes the viewer.
         frm.ShowDialog()
         frm.Dispose()
         rpt.Close()

         Me.Cursor = Cursors.Default

      End If


      ' Runs whether or not any rows were printed.
      rpt.Dispose()
      rpt = Nothing
      dt = Nothing
      frm = Nothing
   End Sub

   Private Sub btn_RemoveSals_Click(sender As System.Object, e As System.EventArgs) Handles btn_RemoveSals.Click
      m_RemoveSals = True
      Me.Close()
   End Sub

End Class
