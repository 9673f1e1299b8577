Imports System.Windows.Forms
Imports ClientManager_BLL
Imports DAC_DAL

''' <summary>
''' Issue 55: a company's officers, contact flags, dividends and addresses as the register and the minutes read
''' and write them, on the run's database made from the schema (DataFolder).
''' </summary>
<Collection("Data folder")>
Public Class CompanyAndMinutesMendTests

    Public Sub New(ByVal data As DataFolder)
    End Sub

    ''' <summary>Runs the work while a timer closes each message box it shows, and tells how many there were.</summary>
    Private Shared Function MessageBoxesDuring(work As Action) As Integer
        Dim shown As Integer
        Using closer As New Timer With {.Interval = 100}
            AddHandler closer.Tick, Sub()
                                        For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Visible AndAlso f.GetType().Name.Contains("MessageBox")).ToList()
                                            shown += 1
                                            box.Close()
                                        Next
                                    End Sub
            closer.Start()
            work()
        End Using
        Return shown
    End Function

    ' An LLP's member is its only officer in the register and the minutes; a director row of the LLP neither
    ' repeats the member nor adds an empty officer.
    <Fact>
    Public Sub LlpOfficersHoldEachMemberOnce()
        Dac.ExecNonQuery("INSERT INTO CLIENTSTORE (Refno, CLIENTID, [Name], [TYPE]) VALUES (5501, 'LLP55', 'Partners LLP', 'LLP')")
        Dac.ExecNonQuery("INSERT INTO CVOfficers (CompanyID, OfficerRefno, OfficerTypeID, PersonName, IsCorporation, DateAppointed) VALUES (5501, 5502, 4, 'Mary Member', 0, #2024-01-02#)")
        Dac.ExecNonQuery("INSERT INTO CVOfficers (CompanyID, OfficerRefno, OfficerTypeID, PersonName, IsCorporation, DateAppointed) VALUES (5501, 5503, 1, 'Dan Director', 0, #2024-01-03#)")

        Dim oComp As Company = Nothing
        MessageBoxesDuring(Sub() oComp = New CoSecCoordinator().getCompanyDetails(5501))

        Assert.Equal({"Mary Member"}, oComp.Officers.Select(Function(o) o.OfficerName))
    End Sub

    ' The company's "private address changed" flag is kept when it is saved with no private postcode.
    <Fact>
    Public Sub ContactAddressChangeFlagIsSavedWithoutAPostcode()
        Dim oContact As New ContactBLL
        oContact.AddBlank(5511)
        Dim tbl As ClientManager_DAL.ds_ClientManager.ContactDataTable = oContact.GetBy_ClientNo(5511)
        tbl(0).padd_cosec_change = True
        Assert.Equal(1, oContact.Update(tbl(0)))
        Assert.True(oContact.GetBy_ClientNo(5511)(0).padd_cosec_change)

        Dim newRow As ClientManager_DAL.ds_ClientManager.ContactRow = tbl.NewContactRow()
        newRow.Clientno = 5512
        newRow.padd_cosec_change = True
        oContact.Add(newRow)
        Assert.True(oContact.GetBy_ClientNo(5512)(0).padd_cosec_change)
    End Sub
End Class
