' Checks a list of column edits against 33 fixed column names and returns one yes/no flag to the
' form, with no indication of which column matched.
Imports ClientManager_BLL.NewCHServiceReference
Imports System.ServiceModel
Imports ClientManager_BLL

Imports CompanySecretary_APP.General
Imports CompanySecretary_APP.Globals
Imports Janus.Windows
Imports System.Drawing.Printing
Imports System.Environment
Imports System.Xml.XPath
Imports CHMoneyHelper

Partial Public Class frm_CombRegister

    ''' <summary>
    ''' Returns True as soon as any change in the list names a column kept on the client's own
    ''' record. Order does not affect the result, because every match returns True. An empty list
    ''' falls through to False. A Nothing list throws on the first Find.
    ''' </summary>
    Private Function Client_StoreChanges(ByVal ColumnChangesIn As List(Of ColumnChanges)) As Boolean

        ' Each Find scans the whole list and returns Nothing when nothing matches. With 33 names
        ' checked, 10 changes that match none of them cost 330 comparisons before returning False.
        If ColumnChangesIn.Find(Function(ColumnChanges As ColumnChanges) ColumnChanges.ColumName = "ClientRef") IsNot Nothing Then
            ' The checks run in the written order and stop at the first hit. With changes named
            ' "Notes" and "SIC2", the first 22 Finds each scan both entries and fail. The SIC2
            ' check then matches the second entry, and the remaining checks never run.
            Return True
        ElseIf ColumnChangesIn.Find(Function(ColumnChanges As ColumnChanges) ColumnChanges.ColumName = "Manager") IsNot Nothing Then
            ' Each test compares the whole name with =, so a change named "ManagerNotes" or
            ' "SIC10" does not count as "Manager" or "SIC1". Case handling follows the project's
            ' Option Compare setting.
            Return True
        ElseIf ColumnChangesIn.Find(Function(ColumnChanges As ColumnChanges) ColumnChanges.ColumName = "ContactName") IsNot Nothing Then
            Return True
        ElseIf ColumnChangesIn.Find(Function(ColumnChanges As ColumnChanges) ColumnChanges.ColumName = "ContactTelephone") IsNot Nothing Then
            Return True
        ElseIf ColumnChangesIn.Find(Function(ColumnChanges As ColumnChanges) ColumnChanges.ColumName = "ContactFax") IsNot Nothing Then
            Return True
        ElseIf ColumnChangesIn.Find(Function(ColumnChanges As ColumnChanges) ColumnChanges.ColumName = "ContactEmail") IsNot Nothing Then
            Return True
        ElseIf ColumnChangesIn.Find(Function(ColumnChanges As ColumnChanges) ColumnChanges.ColumName = "Last_ACS_MadeUpTo") IsNot Nothing Then
            Return True
        ElseIf ColumnChangesIn.Find(Function(ColumnChanges As ColumnChanges) ColumnChanges.ColumName = "Next_ACS_MadeUpTo") IsNot Nothing Then
            Return True
        ElseIf ColumnChangesIn.Find(Function(ColumnChanges As ColumnChanges) ColumnChanges.ColumName = "Last_AR_MadeUpTo") IsNot Nothing Then
            Return True
        ElseIf ColumnChangesIn.Find(Function(ColumnChanges As ColumnChanges) ColumnChanges.ColumName = "Next_AR_MadeUpTo") IsNot Nothing Then
            Return True
        ElseIf ColumnChangesIn.Find(Function(ColumnChanges As ColumnChanges) ColumnChanges.ColumName = "Next_AR_Due") IsNot Nothing Then
            ' A change whose ColumName is Nothing matches no branch, because Visual Basic's =
            ' treats Nothing as an empty string. A Nothing entry in the list, however, throws when
            ' the lambda reads its ColumName.
            Return True
        ElseIf ColumnChangesIn.Find(Function(ColumnChanges As ColumnChanges) ColumnChanges.ColumName = "Next_ACS_Due") IsNot Nothing Then
            Return True
        ElseIf ColumnChangesIn.Find(Function(ColumnChanges As ColumnChanges) ColumnChanges.ColumName = "LastFullMembersList") IsNot Nothing Then
            Return True
        ElseIf ColumnChangesIn.Find(Function(ColumnChanges As ColumnChanges) ColumnChanges.ColumName = "PreviousCompanyName") IsNot Nothing Then
            Return True
        ElseIf ColumnChangesIn.Find(Function(ColumnChanges As ColumnChanges) ColumnChanges.ColumName = "Country") IsNot Nothing Then
            ' Because = compares whole names, a "CountryOfLegislation" change is not caught here
            ' but by its own later branch. Either way the result is True.
            Return True
        ElseIf ColumnChangesIn.Find(Function(ColumnChanges As ColumnChanges) ColumnChanges.ColumName = "RegOfficeAtPresenter") IsNot Nothing Then
            Return True
        ElseIf ColumnChangesIn.Find(Function(ColumnChanges As ColumnChanges) ColumnChanges.ColumName = "CareOfPresenter") IsNot Nothing Then
            Return True
        ElseIf ColumnChangesIn.Find(Function(ColumnChanges As ColumnChanges) ColumnChanges.ColumName = "CareOfName") IsNot Nothing Then
            Return True
        ElseIf ColumnChangesIn.Find(Function(ColumnChanges As ColumnChanges) ColumnChanges.ColumName = "CompanyType") IsNot Nothing Then
            Return True
        ElseIf ColumnChangesIn.Find(Function(ColumnChanges As ColumnChanges) ColumnChanges.ColumName = "PlaceOfReg") IsNot Nothing Then
            Return True
        ElseIf ColumnChangesIn.Find(Function(ColumnChanges As ColumnChanges) ColumnChanges.ColumName = "MemberOfProof") IsNot Nothing Then
            Return True
        ElseIf ColumnChangesIn.Find(Function(ColumnChanges As ColumnChanges) ColumnChanges.ColumName = "SIC1") IsNot Nothing Then
            ' A name counts only when it is spelled letter for letter as written in these
            ' branches. A change reported under any other spelling of a column falls through to
            ' False.
            Return True
        ElseIf ColumnChangesIn.Find(Function(ColumnChanges As ColumnChanges) ColumnChanges.ColumName = "SIC2") IsNot Nothing Then
            Return True
        ElseIf ColumnChangesIn.Find(Function(ColumnChanges As ColumnChanges) ColumnChanges.ColumName = "SIC3") IsNot Nothing Then
            Return True
        ElseIf ColumnChangesIn.Find(Function(ColumnChanges As ColumnChanges) ColumnChanges.ColumName = "SIC4") IsNot Nothing Then
            Return True
        ElseIf ColumnChangesIn.Find(Function(ColumnChanges As ColumnChanges) ColumnChanges.ColumName = "DoormantCompany") IsNot Nothing Then
            Return True
        ElseIf ColumnChangesIn.Find(Function(ColumnChanges As ColumnChanges) ColumnChanges.ColumName = "CharityRegistrationNumber") IsNot Nothing Then
            Return True
        ElseIf ColumnChangesIn.Find(Function(columnchanges As ColumnChanges) columnchanges.ColumName = "CountryOfLegislation") IsNot Nothing Then
            Return True
        ElseIf ColumnChangesIn.Find(Function(columnchanges As ColumnChanges) columnchanges.ColumName = "OpenspaceUsername") IsNot Nothing Then
            Return True
        ElseIf ColumnChangesIn.Find(Function(columnchanges As ColumnChanges) columnchanges.ColumName = "ClientConsentGiven") IsNot Nothing Then
            Return True
        ElseIf ColumnChangesIn.Find(Function(columnchanges As ColumnChanges) columnchanges.ColumName = "Section60") IsNot Nothing Then
            ' Duplicates change nothing. Find returns the first matching entry and only a Nothing
            ' result is tested, so two "Section60" changes give the same True as one.
            Return True
        ElseIf ColumnChangesIn.Find(Function(columnchanges As ColumnChanges) columnchanges.ColumName = "PSCRegisterState") IsNot Nothing Then
            Return True
        ElseIf ColumnChangesIn.Find(Function(columnchanges As ColumnChanges) columnchanges.ColumName = "PSCRegisterLastChanged") IsNot Nothing Then
            Return True
        Else
            ' Reached only after all 33 Finds return Nothing, which happens when the list is empty
            ' or when every change names some other column. The caller then learns that none of
            ' these columns changed.
            Return False
        End If

    End Function

End Class
