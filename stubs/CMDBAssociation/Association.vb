' Stand-in for the CMDBAssociation library: links an officer's client record to its company in
' the LinkManagement table of the main database (through DAC_DAL.Dac), as the Tax and VAT imports
' call it when they create a partner of a partnership.
Imports System.Data.Common
Imports DAC_DAL

Namespace CMDBAssociation

    Public Class Association

        ''' <summary>
        ''' Adds the pair of links between a company and the client record of one of its officers:
        ''' company to officer under sOfficerAssociation (e.g. "Partner") and officer to company
        ''' under sCompanyAssociation (e.g. "Partnership"), both for the officer row lCVOfficerID,
        ''' each pointing at the other through Link_Ref_ID. Returns True when both rows were added.
        ''' </summary>
        Public Function AddCVOfficerToLinkManagement(ByVal lCompanyRefNo As Long, ByVal sOfficerAssociation As String,
                                                     ByVal lOfficerClientRefNo As Long, ByVal lCVOfficerID As Long,
                                                     ByVal sCompanyAssociation As String) As Boolean
            Dim dLinked As Date = Now
            Dim lCompanyLink As Long = InsertLink(lCompanyRefNo, lOfficerClientRefNo, sOfficerAssociation, lCVOfficerID, dLinked)
            Dim lOfficerLink As Long = InsertLink(lOfficerClientRefNo, lCompanyRefNo, sCompanyAssociation, lCVOfficerID, dLinked)
            If lCompanyLink = 0 OrElse lOfficerLink = 0 Then Return False

            SetPairedLink(lCompanyLink, lOfficerLink)
            SetPairedLink(lOfficerLink, lCompanyLink)
            Return True
        End Function

        Private Function InsertLink(ByVal lClientNo As Long, ByVal lAssociateRefNo As Long, ByVal sDescription As String,
                                    ByVal lCVOfficerID As Long, ByVal dLinked As Date) As Long
            Dim params(4) As DbParameter
            params(0) = Dac.Parameter("@CNo", lClientNo)
            params(1) = Dac.Parameter("@ACNo", lAssociateRefNo.ToString)
            params(2) = Dac.Parameter("@DOA", sDescription)
            params(3) = Dac.Parameter("@CVO", lCVOfficerID)
            params(4) = Dac.Parameter("@DL", dLinked)
            Return Dac.ExecNonQueryParam("INSERT INTO [LinkManagement] ([ClientNo], [AssosiateClientID], [DescriptionOfAss], [CVOfficerID], [DATELINKED]) VALUES (@CNo, @ACNo, @DOA, @CVO, @DL)", params)
        End Function

        Private Sub SetPairedLink(ByVal lRefNo As Long, ByVal lPairedRefNo As Long)
            Dim params(1) As DbParameter
            params(0) = Dac.Parameter("@LRI", lPairedRefNo)
            params(1) = Dac.Parameter("@Ref", lRefNo)
            Dac.ExecNonQueryParamnoscalar("UPDATE [LinkManagement] SET [Link_Ref_ID] = @LRI WHERE [RefNo] = @Ref", params)
        End Sub

    End Class

End Namespace
