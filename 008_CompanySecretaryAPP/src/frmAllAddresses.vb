Imports ClientManager_BLL
Imports ClientManager_DAL

''' <summary>
''' The three addresses of a client side by side. Each address can be copied onto another or
''' filled with the practice's own address; the caller copies the values back on OK.
''' </summary>
Public Class frmAllAddresses

    ''' <summary>
    ''' The registered office as it was when the dialog was opened (set by the Combined Register
    ''' when its third address is the registered office).
    ''' </summary>
    Public Property RegAddress As Address

    ''' <summary>
    ''' True when the third address (the registered office) no longer matches RegAddress; False
    ''' when no registered office was passed in.
    ''' </summary>
    Public ReadOnly Property RegOfficeAddressChange() As Boolean
        Get
            If RegAddress Is Nothing Then Return False
            With RegAddress
                Return tb_Premise3.Text <> NzString(.Premise, "") OrElse tb_Street3.Text <> NzString(.Street, "") OrElse
                    tb_PostTown3.Text <> NzString(.Town, "") OrElse tb_County3.Text <> NzString(.County, "") OrElse
                    tb_PostCode3.Text <> NzString(.Postcode, "") OrElse NzString(MCountryCombo3.Value, "") <> NzString(.Country, "") OrElse
                    tb_ContactName3.Text <> NzString(.Contact, "") OrElse tb_Salutation3.Text <> NzString(.Salutation, "") OrElse
                    tb_Telephone3.Text <> NzString(.Telephone, "") OrElse tb_Fax3.Text <> NzString(.Fax, "") OrElse
                    tb_Email3.Text <> NzString(.Email, "") OrElse tb_Mobile3.Text <> NzString(.Mobile, "")
            End With
        End Get
    End Property

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager

    End Sub

    ''' <summary>
    ''' The text boxes of address 1, 2 or 3 in the order premise, street, town, county, postcode,
    ''' contact, salutation, telephone, fax, email, mobile.
    ''' </summary>
    Private Function AddressBoxes(ByVal iAddress As Integer) As TextBox()
        Select Case iAddress
            Case 1
                Return New TextBox() {tb_Premise, tb_Street, tb_PostTown, tb_County, tb_PostCode, tb_ContactName, tb_Salutation, tb_Telephone, tb_Fax, tb_Email, tb_Mobile}
            Case 2
                Return New TextBox() {tb_Premise2, tb_Street2, tb_PostTown2, tb_County2, tb_PostCode2, tb_ContactName2, tb_Salutation2, tb_Telephone2, tb_Fax2, tb_Email2, tb_Mobile2}
            Case Else
                Return New TextBox() {tb_Premise3, tb_Street3, tb_PostTown3, tb_County3, tb_PostCode3, tb_ContactName3, tb_Salutation3, tb_Telephone3, tb_Fax3, tb_Email3, tb_Mobile3}
        End Select
    End Function

    Private Function CountryCombo(ByVal iAddress As Integer) As Janus.Windows.GridEX.EditControls.MultiColumnCombo
        Select Case iAddress
            Case 1
                Return MCountryCombo
            Case 2
                Return MCountryCombo2
            Case Else
                Return MCountryCombo3
        End Select
    End Function

    Private Sub CopyAddress(ByVal iFrom As Integer, ByVal iTo As Integer)
        Dim lstFrom As TextBox() = AddressBoxes(iFrom)
        Dim lstTo As TextBox() = AddressBoxes(iTo)
        For i As Integer = 0 To lstFrom.Length - 1
            lstTo(i).Text = lstFrom(i).Text
        Next
        CountryCombo(iTo).Value = CountryCombo(iFrom).Value
    End Sub

    ''' <summary>
    ''' Puts the practice's address (the first SYSTEM_INFO row) into the address lines; the
    ''' contact details are left as they are.
    ''' </summary>
    Private Sub CopyPracticeAddress(ByVal iTo As Integer)
        Dim lstTo As TextBox() = AddressBoxes(iTo)
        Dim tbl As ds_ClientManager.SYSTEM_INFODataTable = System_InfoBLL.Get_All()
        If tbl Is Nothing OrElse tbl.Count = 0 Then Exit Sub
        With tbl(0)
            If .IsADDRESS1Null Then lstTo(0).Text = "" Else lstTo(0).Text = .ADDRESS1
            If .IsADDRESS2Null Then lstTo(1).Text = "" Else lstTo(1).Text = .ADDRESS2
            If .IsADDRESS3Null Then lstTo(2).Text = "" Else lstTo(2).Text = .ADDRESS3
            If .IsADDRESS4Null Then lstTo(3).Text = "" Else lstTo(3).Text = .ADDRESS4
            If .IsPOSTCODENull Then lstTo(4).Text = "" Else lstTo(4).Text = .POSTCODE
            If .IsCosec_CountryNull Then CountryCombo(iTo).Value = "UNDEF" Else CountryCombo(iTo).Value = .Cosec_Country
        End With
    End Sub

    Private Sub btnCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCopy1to2.Click, btnCopy1to3.Click, btnCopy2to1.Click, btnCopy2to3.Click, btnCopy3to1.Click, btnCopy3to2.Click
        ' The button's name carries the pair: btnCopy<from>to<to>.
        Dim sName As String = CType(sender, Control).Name
        CopyAddress(CInt(sName.Substring(7, 1)), CInt(sName.Substring(10, 1)))
    End Sub

    Private Sub btnCopyPractice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCopyPracticeto1.Click, btnCopyPracticeto2.Click, btnCopyPracticeto3.Click
        Dim sName As String = CType(sender, Control).Name
        CopyPracticeAddress(CInt(sName.Substring(sName.Length - 1)))
    End Sub

End Class
