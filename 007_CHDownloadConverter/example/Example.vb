' Example of 007's library, which no program of the suite calls: downloads each company's profile and officers from
' the Companies House REST API (CM+\Controls\CHApiUrl, e.g. the stand-in stubs/CHGateway) and lists them.
' Usage: mono CHDownloadExample.exe <api key> <company number> [<company number> ...]

Imports CH_DownloadConverter
Imports CH_DownloadConverter.CompanyProfile
Imports CH_DownloadConverter.OfficerList

Module Example

    Function Main(ByVal args() As String) As Integer
        Dim api As New Downloader(args(0))
        For Each number As String In args.Skip(1)
            Dim profile As CompanyDownload = TryCast(api.GetObjectFromCH(Downloader.DownloadType.CompanyProfile, number), CompanyDownload)
            If profile Is Nothing Then
                Console.WriteLine(number & ": not found")
                Continue For
            End If
            Console.WriteLine(profile.company_number & " " & profile.company_name & " (" & profile.company_status & ")")
            Dim officers As OfficerDownload = TryCast(api.GetObjectFromCH(Downloader.DownloadType.Officers, number), OfficerDownload)
            For Each officer As Officer In If(officers?.items, New List(Of Officer))
                Console.WriteLine("  " & officer.officer_role & ": " & officer.name & ", appointed " & officer.appointed_on)
            Next
        Next
        Return 0
    End Function

End Module
