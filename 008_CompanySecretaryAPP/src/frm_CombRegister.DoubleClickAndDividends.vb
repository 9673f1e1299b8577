' Lets the user toggle, while a company download is being reviewed, which field differences
' between the form and the downloaded registry details are kept in the shared binding list
' m_blstCompanyDownloadDiffs, and opens dividend records from the dividends grid. SetDoubleClick
' maps the double-clicked control to one company field, reuses an existing difference entry or
' builds a new one, then adds or removes it and refreshes the difference display. The download
' handlers act only while Is_Download is set. GrdDividends_DoubleClick passes the row's reference
' number to LoadDividend, which shows the dividend form modally, then reloads the grid at the same
' row.
Imports System.ComponentModel
Imports ClientManager_BLL
Imports System.Collections.Generic
Imports CompanySecretary_APP.General

Partial Public Class frm_CombRegister
    Inherits System.Windows.Forms.Form

#Region "The Comp Details Has Dirty Fields"

#Region "Double Click Event"

#Region "SetDoubleClick"

    ''' <summary>
    ''' Used to set the double click event for all the fields which are deemed open to change when adding a new company
    ''' </summary>
    ''' <param name="sender">The control which has been double clicked on.</param>
    ''' <param name="e">The event arguments</param>
    Private Sub SetDoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tb_CompanyName.DoubleClick, tb_LastMembersList.DoubleClick, _
        tb_Next_AR_Due.DoubleClick, tb_Next_AR_MadeUpTo.DoubleClick, tb_Last_AR_MadeUpTo.DoubleClick, tb_NextAccountsDue.DoubleClick, _
        tb_NextAccountsMadeUpTo.DoubleClick, tb_LastAccountsMadeUpTo.DoubleClick, tb_DissolvedDate.DoubleClick, tb_DateOfIncorporation.DoubleClick, _
        tb_RegisteredNo.DoubleClick, tb_YearEndDate.DoubleClick, tb_SIC2.DoubleClick, tb_SIC4.DoubleClick, tb_SIC3.DoubleClick, tb_SIC1.DoubleClick, cc_DateFrom.DoubleClick

        ' Only controls coloured as download fields respond, with either the registry colour or
        ' the own-value colour; any other background means the field is outside the current
        ' comparison and the double click does nothing.
        If Is_Download Then
            If (CType(sender.backcolor, System.Drawing.Color) = DownloadView.CH_Color) OrElse _
                (CType(sender.backcolor, System.Drawing.Color) = DownloadView.Own_Color) Then

                ' oCHDownload supplies every downloaded value used below, so without it no
                ' difference can be built and nothing changes.
                If oCHDownload IsNot Nothing Then
                    Dim oOP As DownloadDifference
                    ' A fresh list copy is taken on each double click so Find searches the current
                    ' entries. DownloadDifference is a class, so Find returns the very objects
                    ' held in the binding list, which the later Contains and Remove calls depend
                    ' on.
                    m_lstCompanyDownloadDiffs = m_blstCompanyDownloadDiffs.ToList()
                    ' Each field below follows one pattern: look up an entry by field name, and
                    ' when none exists build one holding the form text and the downloaded value. A
                    ' found entry is removed further down and a built one is added, so repeated
                    ' double clicks toggle the field in and out of the list.
                    If sender.Equals(tb_CompanyName) Then
                        oOP = m_lstCompanyDownloadDiffs.Find(Function(x As DownloadDifference) x.FieldName = Utility.CompanyFields.Companyname.ToString())
                        If oOP Is Nothing Then
                            oOP = New DownloadDifference("Company", Utility.CompanyFields.Companyname, tb_CompanyName.Text, oCHDownload.oAR_CH_CompanyDetails.CompanyName)
                            oOP.Dirty = True
                        End If
                        ' Runs on every double click of the name field, whether or not an entry
                        ' was found, and before the entry is added or removed.
                        checkCompanyNameChanges()
                    End If
                    If sender.Equals(tb_Last_AR_MadeUpTo) Then
                        oOP = m_lstCompanyDownloadDiffs.Find(Function(x As DownloadDifference) x.FieldName = Utility.CompanyFields.LastAnnualReturnDate.ToString())
                        If oOP Is Nothing Then
                            oOP = New DownloadDifference("Company", Utility.CompanyFields.LastAnnualReturnDate, tb_Last_AR_MadeUpTo.Text, oCHDownload.oAR_CH_CompanyDetails.ReturnsLastMadeUpDate)
                            oOP.Dirty = True
                        End If
                    End If
                    If sender.Equals(tb_LastAccountsMadeUpTo) Then
                        oOP = m_lstCompanyDownloadDiffs.Find(Function(x As DownloadDifference) x.FieldName = Utility.CompanyFields.AccountsLastMadeUpTo.ToString())
                        If oOP Is Nothing Then
                            oOP = New DownloadDifference("Company", Utility.CompanyFields.AccountsLastMadeUpTo, tb_LastAccountsMadeUpTo.Text, oCHDownload.oAR_CH_CompanyDetails.AccountsLastMadeUpDate)
                            oOP.Dirty = True
                        End If
                    End If
                    If sender.Equals(tb_LastMembersList) Then
                        oOP = m_lstCompanyDownloadDiffs.Find(Function(x As DownloadDifference) x.FieldName = Utility.CompanyFields.LastMembersList.ToString())
                        If oOP Is Nothing Then
                            oOP = New DownloadDifference("Company", Utility.CompanyFields.LastMembersList, tb_LastMembersList.Text, oCHDownload.oAR_CH_CompanyDetails.LastFullMemDate)
                            oOP.Dirty = True
                        End If
                    End If
                    If sender.Equals(tb_Next_AR_Due) Then
                        oOP = m_lstCompanyDownloadDiffs.Find(Function(x As DownloadDifference) x.FieldName = Utility.CompanyFields.NextAnnualReturnDue.ToString())
                        If oOP Is Nothing Then
                            oOP = New DownloadDifference("Company", Utility.CompanyFields.NextAnnualReturnDue, tb_Next_AR_Due.Text, oCHDownload.oAR_CH_CompanyDetails.ReturnsNextDueDate)
                            oOP.Dirty = True
                        End If
                    End If
                    If sender.Equals(tb_Next_AR_MadeUpTo) Then
                        oOP = m_lstCompanyDownloadDiffs.Find(Function(x As DownloadDifference) x.FieldName = Utility.CompanyFields.NextAnnualReturnMadeUpTo.ToString())
                        ' When the downloaded due date is missing or not a valid date, oOP stays
                        ' Nothing and this double click changes nothing.
                        If oOP Is Nothing AndAlso IsDate(oCHDownload.oAR_CH_CompanyDetails.ReturnsNextDueDate) Then
                            ' The next-made-up-to value is derived rather than downloaded, as
                            ' PopulateControls derives it: 14 days before the registry due date,
                            ' with 29 February moved to the 28th.
                            Dim dtNextAR As Date = CType(oCHDownload.oAR_CH_CompanyDetails.ReturnsNextDueDate, Date)
                            ' Worked example: a due date of 14 March in a leap year gives 29
                            ' February, which the next line moves to 28 February; in other years
                            ' the same due date gives 28 February directly and is kept.
                            Dim dtNextARmonth = dtNextAR.AddDays(-14)
                            Dim dtNextARMadeUpTo As Date = If(dtNextARmonth.Day = 29 AndAlso dtNextARmonth.Month = 2, dtNextARmonth.AddDays(-1), dtNextARmonth)

                            oOP = New DownloadDifference("Company", Utility.CompanyFields.NextAnnualReturnMadeUpTo, tb_Next_AR_MadeUpTo.Text, dtNextARMadeUpTo.ToShortDateString())
                            oOP.Dirty = True
                        End If
                    End If
                    If sender.Equals(tb_DateOfIncorporation) Then
                        oOP = m_lstCompanyDownloadDiffs.Find(Function(x As DownloadDifference) x.FieldName = Utility.CompanyFields.Incorporation.ToString())
                        If oOP Is Nothing Then
                            oOP = New DownloadDifference("Company", Utility.CompanyFields.Incorporation, tb_DateOfIncorporation.Text, oCHDownload.oAR_CH_CompanyDetails.IncorporationDate)
                            oOP.Dirty = True
                        End If
                    End If
                    If sender.Equals(tb_NextAccountsDue) Then
                        oOP = m_lstCompanyDownloadDiffs.Find(Function(x As DownloadDifference) x.FieldName = Utility.CompanyFields.AccountsNextDue.ToString())
                        If oOP Is Nothing Then
                            oOP = New DownloadDifference("Company", Utility.CompanyFields.AccountsNextDue, tb_NextAccountsDue.Text, oCHDownload.oAR_CH_CompanyDetails.AccountsNextDueDate)
                            oOP.Dirty = True
                        End If
                    End If
                    If sender.Equals(tb_NextAccountsMadeUpTo) Then
                        oOP = m_lstCompanyDownloadDiffs.Find(Function(x As DownloadDifference) x.FieldName = Utility.CompanyFields.AccountsNextMadeUpTo.ToString())
                        ' As with the annual return, a missing or invalid downloaded due date
                        ' leaves oOP as Nothing.
                        If oOP Is Nothing AndAlso IsDate(oCHDownload.oAR_CH_CompanyDetails.AccountsNextDueDate) Then
                            Dim dtNextAc As Date = CType(oCHDownload.oAR_CH_CompanyDetails.AccountsNextDueDate, Date)
                            ' The made-up-to date is worked back nine months from the downloaded
                            ' due date before GetLastDateOfTheMonth is applied. AddMonths keeps
                            ' the day but clamps it to the target month's length, so a due date of
                            ' 30 November lands at the end of February.
                            Dim dtNextACmonth = dtNextAc.AddMonths(-9)
                            Dim dtNextACMadeUpTo As Date = GetLastDateOfTheMonth(dtNextACmonth)

                            oOP = New DownloadDifference("Company", Utility.CompanyFields.AccountsNextMadeUpTo, tb_NextAccountsMadeUpTo.Text, dtNextACMadeUpTo.ToShortDateString())
                            oOP.Dirty = True
                        End If
                        ' Called after the lookup whether or not a new entry was built, and before
                        ' the toggle below.
                        checkNextAccountsMadeUpTo()
                    End If
                    If sender.Equals(tb_SIC1) Then
                        oOP = m_lstCompanyDownloadDiffs.Find(Function(x As DownloadDifference) x.FieldName = Utility.CompanyFields.SIC1.ToString())
                        If oOP Is Nothing Then
                            oOP = New DownloadDifference("Company", Utility.CompanyFields.SIC1, tb_SIC1.Text, oCHDownload.oAR_CH_CompanyDetails.SIC1)
                            oOP.Dirty = True
                        End If
                    End If
                    If sender.Equals(tb_YearEndDate) Then
                        oOP = m_lstCompanyDownloadDiffs.Find(Function(x As DownloadDifference) x.FieldName = Utility.CompanyFields.YearEndDate.ToString())
                        If oOP Is Nothing Then
                            Dim sCurrentYearEnd As String
                            ' A missing day or month becomes two spaces so the compared text keeps
                            ' its day/month shape: day "31" and month "03" give "31/03", while a
                            ' missing day gives two spaces followed by "/03".
                            Dim sDay As String = IIf(oCHDownload.oAR_CH_CompanyDetails.RefDateDay Is Nothing, "  ", oCHDownload.oAR_CH_CompanyDetails.RefDateDay)
                            Dim sMonth As String = IIf(oCHDownload.oAR_CH_CompanyDetails.RefDateMonth Is Nothing, "  ", oCHDownload.oAR_CH_CompanyDetails.RefDateMonth)
                            sCurrentYearEnd = sDay & "/" & sMonth
                            oOP = New DownloadDifference("Company", Utility.CompanyFields.YearEndDate, tb_YearEndDate.Text, sCurrentYearEnd)
                            oOP.Dirty = True
                        End If
                    End If
                    If sender.Equals(tb_SIC2) Then
                        oOP = m_lstCompanyDownloadDiffs.Find(Function(x As DownloadDifference) x.FieldName = Utility.CompanyFields.SIC2.ToString())
                        If oOP Is Nothing Then
                            oOP = New DownloadDifference("Company", Utility.CompanyFields.SIC2, tb_SIC2.Text, oCHDownload.oAR_CH_CompanyDetails.SIC2)
                            oOP.Dirty = True
                        End If
                    End If
                    If sender.Equals(tb_SIC3) Then
                        oOP = m_lstCompanyDownloadDiffs.Find(Function(x As DownloadDifference) x.FieldName = Utility.CompanyFields.SIC3.ToString())
                        If oOP Is Nothing Then
                            oOP = New DownloadDifference("Company", Utility.CompanyFields.SIC3, tb_SIC3.Text, oCHDownload.oAR_CH_CompanyDetails.SIC3)
                            oOP.Dirty = True
                        End If
                    End If
                    If sender.Equals(tb_SIC4) Then
                        oOP = m_lstCompanyDownloadDiffs.Find(Function(x As DownloadDifference) x.FieldName = Utility.CompanyFields.SIC4.ToString())
                        If oOP Is Nothing Then
                            oOP = New DownloadDifference("Company", Utility.CompanyFields.SIC4, tb_SIC4.Text, oCHDownload.oAR_CH_CompanyDetails.SIC4)
                            oOP.Dirty = True
                        End If
                    End If
                    If sender.Equals(tb_DissolvedDate) Then
                        oOP = m_lstCompanyDownloadDiffs.Find(Function(x As DownloadDifference) x.FieldName = Utility.CompanyFields.DissolvedDate.ToString())
                        If oOP Is Nothing Then
                            oOP = New DownloadDifference("Company", Utility.CompanyFields.DissolvedDate, tb_DissolvedDate.Text, oCHDownload.oAR_CH_CompanyDetails.DisolutionDate)
                            oOP.Dirty = True
                        End If
                    End If

                    ' All six address controls share one RO entry, so double-clicking any of them
                    ' toggles the whole registered office address rather than a single line.
                    If sender.Equals(tb_Premise) OrElse sender.Equals(tb_Street) OrElse sender.Equals(tb_PostTown) OrElse _
                       sender.Equals(tb_County) OrElse sender.Equals(tb_PostCode) OrElse sender.Equals(MCountryCombo) Then
                        oOP = m_lstCompanyDownloadDiffs.Find(Function(x As DownloadDifference) x.FieldName = Utility.CompanyFields.RO.ToString())
                        If oOP Is Nothing Then
                            ' The form address and the downloaded address are compared as whole
                            ' Address objects inside an AddressDownloadDifference, which still
                            ' goes into the same list as the plain field entries.
                            Dim oUISavedAdd As ClientManager_BLL.Address = New ClientManager_BLL.Address(tb_Premise.Text, tb_Street.Text, tb_PostTown.Text, tb_County.Text, tb_PostCode.Text, MCountryCombo.Value)
                            Dim oCHDownloadAdd As ClientManager_BLL.Address = New ClientManager_BLL.Address(oCHDownload.oAR_CH_CompanyDetails.RO_Premise, _
                                                                        oCHDownload.oAR_CH_CompanyDetails.RO_Street, oCHDownload.oAR_CH_CompanyDetails.RO_PostTown, _
                                                                        oCHDownload.oAR_CH_CompanyDetails.RO_County, oCHDownload.oAR_CH_CompanyDetails.RO_Postcode, _
                                                                        oCHDownload.oAR_CH_CompanyDetails.RO_Country)

                            oOP = New AddressDownloadDifference("Company", "Registered Office", oUISavedAdd, oCHDownloadAdd, Utility.CompanyFields.RO.ToString)

                            oOP.Dirty = True
                        End If
                        checkUIAddressChanges()
                    End If
                    If sender.Equals(cc_DateFrom) Then
                        oOP = m_lstCompanyDownloadDiffs.Find(Function(x As DownloadDifference) x.FieldName = Utility.CompanyFields.AccountingRef.ToString())
                        If oOP Is Nothing Then
                            ' The accounting reference control is compared against the downloaded
                            ' last annual return made-up date, not a separate downloaded reference
                            ' date.
                            oOP = New DownloadDifference("Company", Utility.CompanyFields.AccountingRef, cc_DateFrom.Text, oCHDownload.oAR_CH_CompanyDetails.ReturnsLastMadeUpDate)
                            oOP.Dirty = True
                        End If
                    End If

                    ' oOP is Nothing when the sender matched none of the fields or a derived date
                    ' could not be worked out; the view, list and panel are then left untouched.
                    If oOP IsNot Nothing Then
                        DownloadView.Set_CHView(sender, ToolTip1)
                        ' An entry already in the binding list is marked Dirty and removed; a
                        ' newly built one is added with Dirty cleared, overriding the True it was
                        ' given when built.
                        If m_blstCompanyDownloadDiffs.Contains(oOP) Then
                            oOP.Dirty = True
                            m_blstCompanyDownloadDiffs.Remove(oOP)
                        Else
                            oOP.Dirty = False
                            m_blstCompanyDownloadDiffs.Add(oOP)
                        End If
                        ' Both refresh calls run only after the list has actually gained or lost
                        ' an entry.
                        DDiffBindListRefetch()
                        OpenAndCloseDownloadPanel(False)
                    End If
                End If
            End If
        End If
    End Sub

#End Region

#Region "SetDoubleClickDD"

    ''' <summary>
    ''' Fires on each text change of cbo_Section60, not on a double click, and acts only during a
    ''' download review, passing DD_TextChange_Status.None.
    ''' </summary>
    Private Sub SetDoubleClickDD(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbo_Section60.TextChanged
        If Is_Download Then
            DownloadView.Set_DD_CHView(sender, DD_TextChange_Status.None)
        End If
    End Sub

#End Region

#End Region

#Region "Dividends"

    ''' <summary>
    ''' A double click with no current row is ignored.
    ''' </summary>
    Private Sub GrdDividends_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrdDividends.DoubleClick
        If sender.CurrentRow IsNot Nothing Then
            ' Only record rows open a dividend; group headers, total rows and other row types are
            ' ignored.
            If sender.CurrentRow.RowType = Janus.Windows.GridEX.RowType.Record Then
                ' The row index is captured before the dialog and the grid reload so the grid can
                ' be moved back to the same position afterwards.
                Dim iRow As Integer = GrdDividends.CurrentRow.RowIndex
                Dim lDocRefno As Long = sender.CurrentRow.Cells("Refno").Value

                ' A reference number of zero or less opens no dividend, but the grid is still
                ' reloaded and repositioned below.
                If lDocRefno > 0 Then
                    LoadDividend(lDocRefno)
                End If

                ShowDividendsDataGrid()
                GrdDividends.MoveTo(iRow)
            End If
        End If
    End Sub

    Private Sub LoadDividend(ByVal lRefno As Long)
        ' The client and dividend reference must be set before ShowDialog. ShowDialog blocks until
        ' the user closes the dividend form, so the caller reloads the grid only after that. The
        ' form is disposed after each use.
        FrmDividends.lClientId = General_SelectedClient.RefNo
        FrmDividends.lRefno = lRefno
        FrmDividends.ShowDialog()
        FrmDividends.Dispose()
    End Sub

#End Region

#End Region

End Class
