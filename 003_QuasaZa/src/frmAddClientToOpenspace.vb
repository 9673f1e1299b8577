''' <summary>
''' Collects a new client's name, ID, contact names and email in a dialog, checks them, and submits
''' them through clsOpenspaceManager.AddNewClient, using the username and password passed to the
''' constructor. The longer constructor stores prefill values in fields, and the Shown handler
''' copies them into the text boxes, so a caller can open the dialog with known details. When Add is
''' clicked, IsValid marks each bad field on ep_AddClient before anything is sent. Only a non-empty
''' identifier from the add call sets Success. Callers read Success and ClientCompanyIdentifier
''' after the form closes.
''' </summary>
Public Class frmAddClientToOpenspace

#Region "Public Properties"

    Private m_Username As String = String.Empty
    Private m_Password As String = String.Empty
    ''' <summary>
    ''' Starts False and is set True only in btn_Add_Click, so closing the form any other way leaves
    ''' it False.
    ''' </summary>
    Private m_Success As Boolean = False
    ''' <summary>
    ''' Holds whatever AddNewClient returned, even an empty value, in which case Success stays
    ''' False.
    ''' </summary>
    Private m_ClientIdentifier As String = String.Empty
    Private m_ClientName As String = String.Empty
    Private m_ClientID As String = String.Empty
    Private m_ClientEmail As String = String.Empty
    Private m_ClientContactForename As String = String.Empty
    Private m_ClientContactSurname As String = String.Empty

    ''' <summary>
    ''' Indicates whether or not the client was added to OpenSpace successfully
    ''' </summary>
    Public ReadOnly Property Success() As Boolean
        Get
            Return m_Success
        End Get
    End Property

    ''' <summary>
    ''' The added user UserCompanyIdentifier, populated on successful return from the add method
    ''' </summary>
    Public ReadOnly Property ClientCompanyIdentifier() As String
        Get
            Return m_ClientIdentifier
        End Get
    End Property

    ''' <summary>
    ''' This and the other client properties return the constructor values, not the text box
    ''' contents, so edits made in the dialog do not show here. With the two-argument constructor
    ''' they are empty strings.
    ''' </summary>
    Public ReadOnly Property ClientName() As String
        Get
            Return m_ClientName
        End Get
    End Property

    Public ReadOnly Property ClientID() As String
        Get
            Return m_ClientID
        End Get
    End Property

    Public ReadOnly Property ClientEmail() As String
        Get
            Return m_ClientEmail
        End Get
    End Property

    Public ReadOnly Property ClientContactForname() As String
        Get
            Return m_ClientContactForename
        End Get
    End Property

    Public ReadOnly Property ClientContactSurname() As String
        Get
            Return m_ClientContactSurname
        End Get
    End Property

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Leaves every client field empty, so the form opens with blank boxes.
    ''' </summary>
    Public Sub New(ByVal pPartnerUsername As String, ByVal pPartnerPassword As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        m_Username = pPartnerUsername
        m_Password = pPartnerPassword

    End Sub

    Public Sub New(ByVal pPartnerUsername As String, ByVal pPartnerPassword As String, ByVal pClientName As String, ByVal pClientID As String, ByVal pClientEmail As String, ByVal pForename As String, ByVal pSurname As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        m_Username = pPartnerUsername
        m_Password = pPartnerPassword
        m_ClientName = pClientName
        m_ClientID = pClientID
        m_ClientEmail = pClientEmail
        m_ClientContactForename = pForename
        m_ClientContactSurname = pSurname

    End Sub

#End Region

#Region "Form Methods"
#Region "Button Clicks"
    
    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click

        m_Success = False

        Me.Close()

    End Sub

    ''' <summary>
    ''' Sends the trimmed text box contents. If validation fails, the form stays open with the
    ''' errors shown. If the call returns nothing, the form still closes, but Success is False.
    ''' </summary>
    Private Sub btn_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Add.Click
        Try

            If IsValid() = True Then

                m_ClientIdentifier = clsOpenspaceManager.AddNewClient(Me.m_Username, Me.m_Password, tb_ClientName.Text.Trim, tb_ClientID.Text.Trim, Me.cb_Notify.Checked, tb_Forename.Text.Trim, tb_Surname.Text.Trim, tb_Email.Text.Trim)

                If Not String.IsNullOrEmpty(m_ClientIdentifier) Then
                    m_Success = True
                End If

                Me.Close()

            End If

        Catch ex As System.ServiceModel.FaultException
            ' FaultException is caught before the general Exception because it derives from it.
            ' Reversing the order would send service faults to ExceptionHandler instead. The form
            ' stays open after either failure, so the user can try again.
            m_Success = False
            clsFaultAndExceptionManager.FaultHandler(ex, 20, False)
        Catch ex As Exception
            m_Success = False
            clsFaultAndExceptionManager.ExceptionHandler(ex, 21, False)
        End Try
    End Sub
#End Region
#End Region

#Region "Methods"

    ''' <summary>
    ''' Checks every field rather than stopping at the first failure, so all errors show at once.
    ''' The duplicate-name lookup runs only when the trimmed name is non-empty, and it is passed the
    ''' untrimmed text. Client ID is not checked and may be blank.
    ''' </summary>
    Private Function IsValid() As Boolean

        Dim IsValidEntry As Boolean = True

        If String.IsNullOrEmpty(tb_ClientName.Text.Trim) = True Then
            IsValidEntry = False
            ep_AddClient.SetError(tb_ClientName, "Please enter the client name")
        ElseIf clsOpenspaceManager.DetailsAlreadyUsedInPracticeManager(Me.tb_ClientName.Text) = True Then
            IsValidEntry = False
            ep_AddClient.SetError(tb_ClientName, "Already in use on another client")
        End If

        If String.IsNullOrEmpty(tb_Forename.Text.Trim) = True Then
            IsValidEntry = False
            ep_AddClient.SetError(tb_Forename, "Please enter the forename")
        End If

        If String.IsNullOrEmpty(tb_Surname.Text.Trim) = True Then
            IsValidEntry = False
            ep_AddClient.SetError(tb_Surname, "Please enter the surname")
        End If

        ' The email is tested untrimmed, so a box holding only spaces counts as entered and is
        ' then judged by ValidateEmailAddress.
        If String.IsNullOrEmpty(tb_Email.Text) = True Then
            IsValidEntry = False
            ep_AddClient.SetError(tb_Email, "Please enter an email")
        Else
            If clsHelpers.ValidateEmailAddress(tb_Email.Text) = False Then
                IsValidEntry = False
                ep_AddClient.SetError(tb_Email, "The email format is Invalid.")
            End If
        End If

        Return IsValidEntry

    End Function

    ''' <summary>
    ''' Setting e.Cancel keeps focus in the email box until the format passes or the box is emptied.
    ''' An empty box passes here and is caught by IsValid instead. Unlike the other boxes, the email
    ''' error is cleared only here, on a passing check, and not on Enter.
    ''' </summary>
    Private Sub tb_Email_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles tb_Email.Validating
        If tb_Email.Text <> "" Then
            If clsHelpers.ValidateEmailAddress(Me.tb_Email.Text.ToLower) = False Then
                e.Cancel = True
                ep_AddClient.SetError(tb_Email, "Invalid format.")
            Else
                ep_AddClient.SetError(tb_Email, String.Empty)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Runs after the constructor, so the fields set there fill the boxes. With the two-argument
    ''' constructor, every box is set to an empty string.
    ''' </summary>
    Private Sub frmAddClientToOpenspace_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        Me.tb_ClientName.Text = Me.m_ClientName
        Me.tb_ClientID.Text = Me.m_ClientID
        Me.tb_Email.Text = Me.m_ClientEmail
        Me.tb_Forename.Text = Me.m_ClientContactForename
        Me.tb_Surname.Text = Me.m_ClientContactSurname

    End Sub

    ''' <summary>
    ''' Entering a box clears the error that IsValid set on it during the last Add click.
    ''' </summary>
    Private Sub tb_ClientName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_ClientName.Enter
        ep_AddClient.SetError(tb_ClientName, String.Empty)
    End Sub

    Private Sub tb_ClientID_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_ClientID.Enter
        ep_AddClient.SetError(tb_ClientID, String.Empty)
    End Sub

    Private Sub tb_Forename_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Forename.Enter
        ep_AddClient.SetError(tb_Forename, String.Empty)
    End Sub

    Private Sub tb_Surname_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Surname.Enter
        ep_AddClient.SetError(tb_Surname, String.Empty)
    End Sub

    Private Sub tb_Email_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tb_Email.Enter

    End Sub

    Private Sub tb_Email_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_Email.TextChanged

    End Sub
#End Region
End Class
