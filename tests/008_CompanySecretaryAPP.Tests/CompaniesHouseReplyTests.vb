Imports System.IO
Imports CompanySecretary_APP
Imports CompanySecretary_APP.CHFilerClasses
Imports CompanySecretary_APP.General

''' <summary>
''' Companies House replies as the program reads them (General.Helpers.ReadIn_XmlFile): the gateway's
''' texts must come back as the values the program acts on.
''' </summary>
Public Class CompaniesHouseReplyTests

    Private Shared Function ReadReply(ByVal xml As String, ByVal t As Type) As Object
        Dim sFile As String = Path.Combine(Path.GetTempPath(), "chreply-" & Guid.NewGuid().ToString("N") & ".xml")
        File.WriteAllText(sFile, xml)
        Try
            Dim errors As New List(Of CompSec_Errors)
            Dim result As Object = Nothing
            Assert.False(Helpers.ReadIn_XmlFile(errors, sFile, t, result))
            Return result
        Finally
            File.Delete(sFile)
        End Try
    End Function

    ' An accepted submission is the status whose value is 0 (LogGetStatusSubmission).
    <Fact>
    Public Sub StatusReplyAcceptIsTheAcceptedValue()
        Dim reply As String =
            "<GovTalkMessage xmlns=""http://www.govtalk.gov.uk/CM/envelope""><EnvelopeVersion>1.0</EnvelopeVersion>" &
            "<Header><MessageDetails><Class>GetSubmissionStatus</Class><Qualifier>response</Qualifier></MessageDetails></Header>" &
            "<GovTalkDetails /><Body><SubmissionStatus><Status><SubmissionNumber>6A0001</SubmissionNumber>" &
            "<StatusCode>ACCEPT</StatusCode><Examiner><Telephone>0303</Telephone><Comment>ok</Comment></Examiner>" &
            "</Status></SubmissionStatus></Body></GovTalkMessage>"
        Dim status As SubmissionStatus = DirectCast(ReadReply(reply, GetType(SubmissionStatus)), SubmissionStatus)
        Assert.Equal("6A0001", status.Status(0).SubmissionNumber)
        Assert.Equal(0, CInt(status.Status(0).StatusCode))
    End Sub

    ' The detailed download of an LLP with a SAIL record, a Welsh registered office and a PSC.
    <Fact>
    Public Sub CompanyDataReplyGivesTheDownloadValues()
        Dim reply As String =
            "<GovTalkMessage xmlns=""http://www.govtalk.gov.uk/CM/envelope""><EnvelopeVersion>1.0</EnvelopeVersion>" &
            "<Header><MessageDetails><Class>CompanyDataRequest</Class><Qualifier>response</Qualifier></MessageDetails></Header>" &
            "<GovTalkDetails /><Body><CompanyData><CompanyNumber>OC300001</CompanyNumber><CompanyName>EXAMPLE LLP</CompanyName>" &
            "<CompanyCategory>LLP</CompanyCategory>" &
            "<RegisteredOfficeAddress><Premise>1</Premise><Street>High Street</Street><PostTown>Cardiff</PostTown>" &
            "<Country>GB-WLS</Country><Postcode>CF10 1AA</Postcode></RegisteredOfficeAddress>" &
            "<SailRecords><RecordType>LLPMEMBERS</RecordType></SailRecords>" &
            "<PSCs><PSC><PSCStatementNotification>PSC_DETAILS_NOT_CONFIRMED</PSCStatementNotification></PSC></PSCs>" &
            "</CompanyData></Body></GovTalkMessage>"
        Dim company As CompanyData = DirectCast(ReadReply(reply, GetType(CompanyData)), CompanyData)
        ' CHFiler_PSCCompanyDownloadManager takes category 7 as an LLP.
        Assert.Equal(7, CInt(company.CompanyCategory))
        Assert.Equal(UKAddressTypeCountry.GBWLS, company.RegisteredOfficeAddress.Country)
        Assert.Equal(RecordType.LLPMEMBERS, company.SailRecords(0).RecordType)
        Assert.Equal(PSCLevelStatementType.PSC_DETAILS_NOT_CONFIRMED, company.PSCs.PSC(0).choice)
    End Sub

    ' Each PSC-level statement of a download is listed with its own text, two of them as two entries.
    <Fact>
    Public Sub LevelStatementsAreListedEach()
        Dim listed As List(Of DownloadedPSC) = New CHDownload("07000001").GetPSCDownloadsWithLinkedStatements({
            New PSCDetail1 With {.choice = PSCLevelStatementType.PSC_EXISTS_BUT_NOT_IDENTIFIED},
            New PSCDetail1 With {.choice = PSCLevelStatementType.PSC_CONTACTED_BUT_NO_RESPONSE}})
        Assert.Equal({"PSC_EXISTS_BUT_NOT_IDENTIFIED", "PSC_CONTACTED_BUT_NO_RESPONSE"}, listed.Select(Function(p) p.Status))
    End Sub

End Class
