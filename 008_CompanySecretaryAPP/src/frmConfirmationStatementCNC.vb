''' <summary>
''' Dialog that collects the options for a confirmation statement: the made-up-to date, whether
''' share transactions without payable values count as fully paid, and whether to include SIC codes
''' and a statement of capital. The caller sets SICChanges and DateLastCSMadeUpto before showing it.
''' On Load, Init fills the backing fields and controls, and it overwrites any DateCSMadeUpto,
''' FullyPaid, IncludeSICCodes or IncludeSOC value set earlier. After that, the control events copy
''' the user's edits into the fields, which the caller reads back through the properties. OK closes
''' the dialog only when the date control shows no validation error.
''' </summary>
Public Class frmConfirmationStatementCNC
#Region "Global Variables"
  ''' <summary>
  ''' True while Init runs, so that the change handlers ignore control updates made by code.
  ''' </summary>
  Private m_Loading As Boolean = False
  Private m_Date_Of_CS As Date
  Private m_FullyPaid As Boolean
  Private m_IncludeSICCodes As Boolean
  Private m_IncludeSOC As Boolean
  Private m_SICDifferent As Boolean
  Private m_DateOfLastCS As Date

#End Region

#Region "Class properties"
  ''' <summary>
  ''' Init copies this value into IncludeSICCodes, so it sets the default state of the SIC checkbox.
  ''' </summary>
  Public Property SICChanges() As Boolean
    Get
      Return m_SICDifferent
    End Get
    Set(value As Boolean)
      m_SICDifferent = value
    End Set
  End Property
  ''' <summary>
  ''' Start of the period checked for changes; if left at the default Date value, Init uses
  ''' 01/01/1900 instead.
  ''' </summary>
  Public Property DateLastCSMadeUpto() As Date
    Get
      Return m_DateOfLastCS
    End Get
    Set(value As Date)
      m_DateOfLastCS = value
    End Set
  End Property
  ''' <summary>
  ''' Gets/sets the date confirmation statement should be made up to
  ''' </summary>
  ''' <value></value>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Property DateCSMadeUpto() As Date
    Get
      Return m_Date_Of_CS
    End Get
    Set(ByVal value As Date)
      m_Date_Of_CS = value
    End Set
  End Property

  ''' <summary>
  ''' Gets/sets if share transactions without payable values are treated as fully paid
  ''' </summary>
  ''' <value></value>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Property FullyPaid() As Boolean
    Get
      Return m_FullyPaid
    End Get
    Set(ByVal value As Boolean)
      m_FullyPaid = value
    End Set
  End Property

  Public Property IncludeSICCodes() As Boolean
    Get
      Return m_IncludeSICCodes
    End Get
    Set(ByVal value As Boolean)
      m_IncludeSICCodes = value
    End Set
  End Property

  Public Property IncludeSOC() As Boolean
    Get
      Return m_IncludeSOC
    End Get
    Set(ByVal value As Boolean)
      m_IncludeSOC = value
    End Set
  End Property
#End Region

  Public Sub New()

    ' This call is required by the Windows Form Designer.
    Me.InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    Me.Icon = My.Resources.PracticeManager
  End Sub

  Private Sub frmCSCheckAndCompare_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    m_Loading = True
    Call Init()
    m_Loading = False
  End Sub

	Private Sub cc_DateOfCS_ValueChanged(sender As Object, e As EventArgs) Handles cc_DateOfCS.ValueChanged
		' Skips the write while Init assigns the control, so the value Init sets in the field
		' stands.
		If Not m_Loading Then
			m_Date_Of_CS = cc_DateOfCS.Value
		End If
	End Sub
	Private Sub cb_FullyPaid_CheckedChanged(sender As Object, e As EventArgs) Handles cb_FullyPaid.CheckedChanged
		If Not m_Loading Then
			m_FullyPaid = cb_FullyPaid.Checked
		End If
	End Sub
	Private Sub cb_IncludeSICCodes_CheckedChanged(sender As Object, e As EventArgs) Handles cb_IncludeSICCodes.CheckedChanged
		If Not m_Loading Then
			m_IncludeSICCodes = cb_IncludeSICCodes.Checked
		End If
	End Sub

	Private Sub cb_IncludeSOC_CheckedChanged(sender As Object, e As EventArgs) Handles cb_IncludeSOC.CheckedChanged
		If Not m_Loading Then
			m_IncludeSOC = cb_IncludeSOC.Checked
		End If
	End Sub

	Private Sub cc_DateOfCS_Enter(sender As Object, e As EventArgs) Handles cc_DateOfCS.Enter
		' Clears any earlier error on entry; Validating sets it again when focus leaves if the
		' date is still invalid.
		ep_CSSetup.SetError(cc_DateOfCS, String.Empty)
	End Sub

  ''' <summary>
  ''' e.Cancel is never set, so focus can still leave. An invalid date only leaves error text on the
  ''' provider, and btn_OK_Click checks that text.
  ''' </summary>
  Private Sub cc_DateOfCS_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cc_DateOfCS.Validating
    'validate date
    If cc_DateOfCS.Value > Date.Today Then
      ep_CSSetup.SetError(cc_DateOfCS, "Date of the Confirmation Statement cannot be in the future.")
      Return
    End If
    ''''special Companies House
    If cc_DateOfCS.Value < #6/30/2016# Then
      If Not PMUseTestGateway Then
        ep_CSSetup.SetError(cc_DateOfCS, "Date of the Confirmation Statement cannot be before 30/06/2016.")
        Return
      end if
    End If
  End Sub

  Private Sub Init()
    Dim objCHInfo As New General_ChangesFactory
    Dim arrForms As New List(Of General.FormAction)
    Dim blnRecFound As Boolean = False
    Dim clsAR As New General_AnnualReturn
    Dim blnRet As Boolean = False

    '' if a date has not been passed in set it to the default
    If m_DateOfLastCS = #12:00:00 AM# Then m_DateOfLastCS = #01/01/1900#

    ' Both dates are passed as dd/MM/yyyy strings. The result becomes the default for IncludeSOC:
    ' true when AR_ChangesExist reports changes since the last statement.
    blnRet = clsAR.AR_ChangesExist(Format(m_DateOfLastCS, "dd/MM/yyyy"), Format(Date.Today, "dd/MM/yyyy"))
    Me.DateCSMadeUpto = Date.Today
    Me.FullyPaid = False
    Me.IncludeSICCodes = m_SICDifferent
    Me.IncludeSOC = blnRet

    ' m_Loading is still true here, so the ValueChanged handler leaves m_Date_Of_CS at today.
    Me.cc_DateOfCS.Value = Me.DateCSMadeUpto
    Me.cc_DateOfCS.Text = Me.DateCSMadeUpto
    Me.cb_IncludeSICCodes.Checked = m_IncludeSICCodes

    ' Case-insensitive substring match on the client type. For example, "Company Limited by
    ' Guarantee" contains "guarantee", so both share options are disabled, unticked, and
    ' IncludeSOC is forced false.
    If General_SelectedClient.Type.ToLower.Contains("no share") _
        OrElse General_SelectedClient.Type.ToLower.Contains("guarantee") _
        OrElse General_SelectedClient.Type.ToLower.Contains("charit") _
        OrElse General_SelectedClient.Type.ToLower.Contains("llp") Then
      ' disable the shares option for guarantee companies, charities
      Me.cb_FullyPaid.Enabled = False
      Me.cb_IncludeSOC.Enabled = False
      Me.cb_FullyPaid.Checked = False
      Me.cb_IncludeSOC.Checked = False
      Me.IncludeSOC = False
    Else
      Me.cb_FullyPaid.Enabled = True
      Me.cb_FullyPaid.Checked = m_FullyPaid
      Me.cb_IncludeSOC.Checked = m_IncludeSOC
      ' When changes exist, the box is ticked and locked so it can't be cleared; otherwise the
      ' user may tick it.
      Me.cb_IncludeSOC.Enabled = Not (m_IncludeSOC)
    End If

    ' Afterwards only the first entry of arrForms is read, for its ListOfPSCs field.
    Call objCHInfo.ProcessConfirmationStatement(General_SelectedClient.RefNo, arrForms, blnRecFound, Date.MinValue)

    If Not arrForms Is Nothing Then
      If arrForms.Count > 0 Then

        Dim colPSREntries As List(Of CHFiler.PSCData)
        colPSREntries = New List(Of CHFiler.PSCData)
        colPSREntries = CType(arrForms(0).Form_CH_FilerFields("ListOfPSCs"), List(Of CHFiler.PSCData))

        For Each objRow As CHFiler.PSCData In colPSREntries
					Select Case objRow.DataType
						Case CHFiler.PSCDataType.Notification

						Case CHFiler.PSCDataType.ChangeDetails

						Case CHFiler.PSCDataType.Cessation

					End Select

        Next
      End If
    End If
  End Sub

  Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
    ' GetError returns an empty string when no error is set, so any remaining message keeps the
    ' dialog open.
    If String.IsNullOrEmpty(Me.ep_CSSetup.GetError(Me.cc_DateOfCS)) Then DialogResult = DialogResult.OK
  End Sub

  Private Function Get_CHRows() As DataTable

  End Function

End Class
