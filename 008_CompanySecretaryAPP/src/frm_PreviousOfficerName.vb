''' <summary>
''' Form to enter and update officer previous name
''' </summary>
Public Class frm_PreviousOfficerName

    ' Title to pass from calling form
    Private _pTitle As String = ""
    ''' <summary>
    ''' The current title, used to fill an empty title. It must match one of the drop-down items
    ''' exactly to be selected.
    ''' </summary>
    Public Property pTitle() As String
        Get
            Return _pTitle
        End Get
        Set(ByVal value As String)
            _pTitle = value
        End Set
    End Property

    ' Forenames to pass from calling form
    Private _pForenames As String = ""
    ''' <summary>
    ''' The current forenames, used to fill the forenames field only when it is empty.
    ''' </summary>
    Public Property pForenames() As String
        Get
            Return _pForenames
        End Get
        Set(ByVal value As String)
            _pForenames = value
        End Set
    End Property

    ' Surname to pass from calling form
    Private _pSurname As String = ""
    ''' <summary>
    ''' The current surname, used to fill the surname field only when it is empty.
    ''' </summary>
    Public Property pSurname() As String
        Get
            Return _pSurname
        End Get
        Set(ByVal value As String)
            _pSurname = value
        End Set
    End Property

    ' Flag to pass from calling form if clear
    Private _pCleared As Boolean = False
    Public Property pCleared() As Boolean
        Get
            Return _pCleared
        End Get
        Set(ByVal value As Boolean)
            _pCleared = value
        End Set
    End Property


    ''' ************************************************************************************************
    ''' <summary>
    ''' Form load
    ''' </summary>
    ''' ************************************************************************************************
    Private Sub frm_Comments_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Clear status
        ClearStatus()

        ' Disable validation whilst form loads
        Me.AutoValidate = AutoValidate.Disable

        ' Clear predefined error SPs
        ErrorProvider1.Clear()

        ' Now turn back on validation
        Me.AutoValidate = AutoValidate.EnableAllowFocusChange

    End Sub

    ''' <summary>
    ''' Save data and close form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub bt_OK_Click(sender As Object, e As EventArgs) Handles bt_OK.Click

        ' Validate controls
        If ValidateChildren(ValidationConstraints.Enabled) = False Then
            ' The form stays open and no fields are filled while any control fails validation.
            MessageBox.Show("Please correct the highlighted validation errors before continuing.", "Validation", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' Empty fields are filled from the current name only when at least one field has a value.
        ' If all three are blank, they stay blank, so OK with nothing entered leaves no previous
        ' name.
        If DataExists() = True Then
            GetRemainingNameData()
        End If

        ' All good, close
        Close()

    End Sub

    '' ************************************************************************************************
    ''' <summary>
    ''' Handle SP on validated
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    '' ************************************************************************************************
    Private Sub tb_PrevName_Forenames_Validated(sender As Object, e As EventArgs) Handles tb_PrevName_Forenames.Validated

        ' Reset error providers
        ErrorProvider1.SetError(tb_PrevName_Forenames, "")

    End Sub

    Private Sub tb_PrevName_Forenames_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tb_PrevName_Forenames.Validating

    End Sub

    Private Sub tb_PrevName_Surname_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles tb_PrevName_Surname.Validating

    End Sub

    Private Sub tb_PrevName_Surname_Validated(sender As Object, e As EventArgs) Handles tb_PrevName_Surname.Validated

        ' Reset error providers
        ErrorProvider1.SetError(tb_PrevName_Surname, "")

    End Sub

    Private Sub dd_PrevName_Title_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dd_PrevName_Title.Validating

    End Sub

    Private Sub dd_PrevName_Title_Validated(sender As Object, e As EventArgs) Handles dd_PrevName_Title.Validated

        ' Reset error providers
        ErrorProvider1.SetError(dd_PrevName_Title, "")

    End Sub


    ''' ************************************************************************************************
    ''' <summary>
    ''' Check if prev name data exists
    ''' </summary>
    ''' <remarks></remarks>
    ''' ************************************************************************************************
    Private Function DataExists() As Boolean

        ' SelectedItem is Nothing when no title is chosen, including after Clear, so this counts
        ' as no data.
        If String.IsNullOrEmpty(dd_PrevName_Title.SelectedItem) = False Then
            Return True
        End If

        If String.IsNullOrEmpty(tb_PrevName_Forenames.Text) = False Then
            Return True
        End If

        If String.IsNullOrEmpty(tb_PrevName_Surname.Text) = False Then
            Return True
        End If

        ' Reached only when the title, forenames and surname are all empty.
        Return False

    End Function

    ''' ************************************************************************************************
    ''' <summary>
    ''' Get remaining name data from existong name data
    ''' </summary>
    ''' <remarks></remarks>
    ''' ************************************************************************************************
    Public Sub GetRemainingNameData()

        ' Only empty fields are replaced, so values the user typed are kept. A field holding only
        ' spaces counts as filled and is not replaced.
        If String.IsNullOrEmpty(tb_PrevName_Forenames.Text) = True Then
            tb_PrevName_Forenames.Text = pForenames
        End If

        If String.IsNullOrEmpty(dd_PrevName_Title.SelectedItem) = True Then
            ' The title list is a drop-down list. If pTitle is empty or not one of the listed
            ' titles, the title stays unselected and no error is raised.
            dd_PrevName_Title.SelectedItem = pTitle
        End If

        If String.IsNullOrEmpty(tb_PrevName_Surname.Text) = True Then
            tb_PrevName_Surname.Text = pSurname
        End If

    End Sub

    ''' ************************************************************************************************
    ''' <summary>
    ''' Clears all values
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>Added function to allow clear</remarks>
    ''' ************************************************************************************************
    Private Sub bt_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_Clear.Click

        'clear all fields
        tb_PrevName_Forenames.Text = ""
        tb_PrevName_Surname.Text = ""
        dd_PrevName_Title.SelectedItem = Nothing

        ' This flag is never reset on this form. It stays True even if the user types a new name
        ' after clearing, so the caller has to read it together with the field values.
        pCleared = True

    End Sub

    ''' ************************************************************************************************
    ''' <summary>
    ''' Gets rest of name details from what exists
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>Added function to allow copying of whole name</remarks>
    ''' ************************************************************************************************
    Private Sub bt_fullName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_fullName.Click

        'if any other have text in then fill in rest of officer's full name
        Call GetRemainingNameData()

    End Sub
End Class
