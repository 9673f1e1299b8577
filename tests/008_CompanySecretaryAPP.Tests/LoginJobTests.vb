Imports System.Reflection
Imports System.Windows.Forms
Imports ClientManager_BLL
Imports CompanySecretary_APP

''' <summary>
''' The log-in jobs through the program's own forms, on a database made from the shipped schema (the data folder of
''' StartAndDiaryTests). Message boxes the forms show are answered as a user would.
''' </summary>
Public Class LoginJobTests
    Implements IDisposable

    Private ReadOnly m_Data As New StartAndDiaryTests
    Private WithEvents m_Answer As New Timer With {.Interval = 200}
    Private m_Reply As String = "OK"

    Public Sub Dispose() Implements IDisposable.Dispose
        m_Answer.Dispose()
        m_Data.Dispose()
    End Sub

    Private Sub m_Answer_Tick(sender As Object, e As EventArgs) Handles m_Answer.Tick
        AnswerMessageBoxes(m_Reply)
    End Sub

    ''' <summary>
    ''' Clicks the button of each open message box whose caption is the reply (else its first button, else closes
    ''' it); gives the boxes' texts. The 008 tests' one message-box answerer, called from their timers.
    ''' </summary>
    Friend Shared Function AnswerMessageBoxes(reply As String) As List(Of String)
        Dim asked As New List(Of String)
        For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible AndAlso x.GetType().Name.Contains("MessageBox")).ToList()
            asked.Add(String.Join("|", f.Controls.Cast(Of Control).Select(Function(c) c.Text)))
            Dim buttons As List(Of Button) = f.Controls.OfType(Of Button).ToList()
            Dim b As Button = If(buttons.FirstOrDefault(Function(x) x.Text.Replace("&", "") = reply), buttons.FirstOrDefault())
            If b IsNot Nothing Then b.PerformClick() Else f.Close()
        Next
        Return asked
    End Function

    ' A password changed through frmPasswordChange is the one the log-in then takes.
    <Fact>
    Public Sub PasswordChangedThroughTheDialogIsTheOneTheLogInTakes()
        m_Reply = "Yes"
        m_Answer.Start()
        Using f As New frmPasswordChange
            f.User = ClsUser.SystemUser
            f.Show()
            ' The dialog takes each entry as the user leaves its box.
            f.ActiveControl = f.tb_New_Password
            f.tb_New_Password.Text = "Secret1"
            f.ActiveControl = f.tb_Confirm_Password
            f.tb_Confirm_Password.Text = "Secret1"
            f.ActiveControl = f.btn_Add
            f.btn_Add.PerformClick()
        End Using
        Assert.Equal(1, New ClsUser(False).CheckPassword("ADMINISTRATOR", "Secret1"))
        Assert.Equal(0, New ClsUser(False).CheckPassword("ADMINISTRATOR", "wrong"))
    End Sub

    ' FrmUserLogin refuses a wrong password and keeps the dialog open; the fourth wrong one ends the log-in.
    <Fact>
    Public Sub LogInRefusesAWrongPasswordAndTheFourthEndsIt()
        ClsUser.SystemUser.ResetPassword("Secret1", True)
        m_Answer.Start()
        Using f As New FrmUserLogin
            f.Show()
            f.txtPassword.Text = "wrong"
            For i As Integer = 1 To 3
                f.bt_Save.PerformClick()
            Next
            Assert.Equal(DialogResult.None, f.DialogResult)
            f.bt_Save.PerformClick()
            Assert.Equal(DialogResult.Cancel, f.DialogResult)
        End Using
    End Sub

    ' A second user, added as the staff list adds one, logs in with the right password in the administrator's place.
    <Fact>
    Public Sub SecondUserLogsInInPlaceOfTheAdministrator()
        Dim oUser As New clsSystemUser
        oUser.Code = "JSMITH"
        oUser.Name = "Jane Smith"
        Assert.True(oUser.Save())
        ClsUser.SetDetails("JSMITH")
        ClsUser.SystemUser.ResetPassword("Secret2", False)
        ClsUser.SetDetails("ADMINISTRATOR")
        Using f As New FrmUserLogin
            f.Show()
            f.MUser.Value = "JSMITH"
            f.txtPassword.Text = "Secret2"
            f.bt_Save.PerformClick()
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using
        Assert.Equal("JSMITH", ClsUser.sUserCode)
    End Sub

    ' The staff list shows a user it has just added (the users list it reads is kept between reads).
    <Fact>
    Public Sub StaffListShowsTheUserItAdds()
        Using f As New frmUserList
            f.Show()
            AddStaffMember(f, "JSMITH", "Jane Smith")
            Assert.Contains("Jane Smith", f.lstDisplay.Items.Cast(Of Object).Select(Function(x) f.lstDisplay.GetItemText(x)))
        End Using
    End Sub

    ''' <summary>Adds a staff member as the user does: the staff list's Add, then the code and the name typed into its value dialogs.</summary>
    Friend Shared Sub AddStaffMember(f As frmUserList, code As String, name As String)
        Dim entries As New Queue(Of String)({code, name})
        Using typist As New Timer With {.Interval = 100}
            AddHandler typist.Tick, Sub()
                                        For Each d As frmValueDialog In Application.OpenForms.OfType(Of frmValueDialog).ToList()
                                            d.tb_Value.Text = entries.Dequeue()
                                            d.btn_OK.PerformClick()
                                        Next
                                    End Sub
            typist.Start()
            f.btn_Add.PerformClick()
        End Using
    End Sub

    ' Options on a new database: Close takes the page's values back and closes.
    <Fact>
    Public Sub OptionsCloseOnANewDatabase()
        m_Reply = "No"
        m_Answer.Start()
        Using f As New frmOptions
            f.Show()
            f.btn_Close.PerformClick()
            Assert.False(f.Visible)
        End Using
    End Sub

    ' A start view chosen in My Settings is saved with the user.
    <Fact>
    Public Sub MySettingsAreSavedWithTheUser()
        Dim main As MDIMain = JanusFormTests.ShowMain()
        GetType(MDIMain).GetMethod("SetupMySettingsBackstage", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, Nothing)
        main.rb_User_Reports.Checked = True
        Click(main, "btn_UserOptionsSave_Click")
        Dim saved As New clsSystemUser
        saved.Load(ClsUser.SystemUser.RefNo)
        Assert.Equal(4, CInt(saved.TypeOfBar))
    End Sub

    ''' <summary>Runs a button's handler on the backstage page (the stand-in's backstage page is not shown, so the button can't take a click).</summary>
    Friend Shared Sub Click(main As MDIMain, handler As String)
        GetType(MDIMain).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main, {main, EventArgs.Empty})
    End Sub

    ' Practice details edited on the backstage and saved are the presenter's details.
    <Fact>
    Public Sub PracticeDetailsSavedFromTheBackstageAreKept()
        Dim main As MDIMain = JanusFormTests.ShowMain()
        main.Ribbon1.Controls.OfType(Of ToolStrip).Single(Function(s) s.Name = "RibbonTabStrip").Items("Backstage").PerformClick()
        main.tb_PresenterName.Text = "Example Accountants"
        m_Answer.Start()
        Click(main, "bt_PresenterSave_Click")
        Assert.Equal("Example Accountants", New Presenter_BLL().bo_GetTop().PresenterName)
    End Sub

End Class
