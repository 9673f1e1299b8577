' Loads officer, appointment, resignation, dividend and share-transfer data into a
' MailMergeDocument, then fills a Word template by copying it and editing the copy with the Open
' XML SDK. Each SetBookMarks method reads the last bookmark index already in oDoc, then appends
' numbered bookmarks one value at a time. Each also writes the same values into named per-category
' arrays indexed by item position, and sets a flag marking that category as present.
' ProcessBookMarks and ProcessBookMarksII then run one fixed sequence on the copy: queue unwanted
' paragraphs, remove them, add paragraphs for repeated blocks, fill fields, and strip block tags.
' removeUnNeededParagraphs shares class-level state with the rest of the class: bSimpField,
' bFieldCd, the five bNo flags and lstParagraphsRemoved.
Imports ClientManager_DAL
Imports DocumentFormat.OpenXml.Wordprocessing
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml
Imports System.Windows.Forms
Imports System.IO
Imports System.ComponentModel
Imports DocumentFormat.OpenXml.Drawing.Wordprocessing

Partial Public Class clsMailMerge

    ''' <summary>
    ''' Each officer yields two bookmarks, under the repeated names officerName and officerRole, and
    ''' one entry in each of two arrays. For example, if oDoc.Bookmarks currently ends at index 4,
    ''' two officers produce bookmarks 5 (name) and 6 (role) for officer 0, then 7 and 8 for officer
    ''' 1.
    ''' </summary>
    Private Sub SetBookMarksForOfficersPresent(ByVal lstOfficers As List(Of Officer), ByVal oDoc As MailMergeDocument)

        ' Last valid index, not the count. An empty list gives -1, so the loop below runs zero
        ' times, yet the flag is still set and the arrays are still sized with -1.
        Dim iOff As Integer = lstOfficers.Count - 1

        oDoc.OfficersPresent = True
        oDoc.SetNewArrayIndex("OfficerNames", iOff)
        oDoc.SetNewArrayIndex("OfficerRoles", iOff)
        oDoc.ListOfOfficers = lstOfficers

        ' Starting from the current last bookmark index lets this method append after whatever
        ' earlier calls have added, instead of overwriting them.
        Dim iBkMkCnt As Integer = oDoc.GetLastArrayIndex(oDoc.Bookmarks)

        For j As Integer = 0 To iOff

            ' Every bookmark follows the same three steps: advance the counter, set up the new
            ' bookmark slot and its value slot at that index, then write the name and value there
            ' with SetBookMark.
            iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
            oDoc.SetBookMark("officerName", lstOfficers.Item(j).OfficerName, iBkMkCnt)

            iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
            oDoc.SetBookMark("officerRole", lstOfficers.Item(j).Role, iBkMkCnt)

            ' The array position is the item's own index j, while the bookmark index keeps running
            ' across all items and categories.
            oDoc.SetArray("OfficerNames", lstOfficers.Item(j).OfficerName, j)
            oDoc.SetArray("OfficerRoles", lstOfficers.Item(j).Role, j)

        Next


    End Sub

    ''' <summary>
    ''' Same pattern as the officer method, with three bookmarks and three array entries per
    ''' appointed officer. The date is turned into text with CStr, so its format follows the current
    ''' regional settings.
    ''' </summary>
    Private Sub SetBookMarksForAppointments(ByVal lstAppointed As List(Of Officer), ByVal oDoc As MailMergeDocument)

        Dim iApp As Integer = lstAppointed.Count - 1
        Dim iBkMkCnt As Integer = oDoc.GetLastArrayIndex(oDoc.Bookmarks)

        oDoc.AppointedOfficers = True
        oDoc.SetNewArrayIndex("AppointmentDates", iApp)
        oDoc.SetNewArrayIndex("AppointmentNames", iApp)
        oDoc.SetNewArrayIndex("AppointmentRoles", iApp)
        oDoc.ListOfAppointedOfficers = lstAppointed

        ' For two appointments after a last bookmark index of 10, bookmarks 11 to 13 belong to the
        ' first item and 14 to 16 to the second, while the array positions are 0 and 1.
        For i As Integer = 0 To iApp

            iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
            oDoc.SetBookMark("appointmentDate", CStr(lstAppointed.Item(i).AppointmentDate), iBkMkCnt)

            iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
            oDoc.SetBookMark("appointedName", lstAppointed.Item(i).OfficerName, iBkMkCnt)

            iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
            oDoc.SetBookMark("appointedRole", lstAppointed.Item(i).Role, iBkMkCnt)

            oDoc.SetArray("AppointmentDates", CStr(lstAppointed.Item(i).AppointmentDate), i)
            oDoc.SetArray("AppointmentNames", lstAppointed.Item(i).OfficerName, i)
            oDoc.SetArray("AppointmentRoles", lstAppointed.Item(i).Role, i)

        Next


    End Sub

    ''' <summary>
    ''' Writes three bookmarks per resigned officer, and the same three values into the Resignation
    ''' arrays at position i. Both date entries are taken from the Officer's AppointmentDate
    ''' property.
    ''' </summary>
    Private Sub SetBookMarksForResignations(ByVal lstResignations As List(Of Officer), ByVal oDoc As MailMergeDocument)

        Dim iResig As Integer = lstResignations.Count - 1
        Dim iBkMkCnt As Integer = oDoc.GetLastArrayIndex(oDoc.Bookmarks)

        oDoc.ResignedOfficers = True
        oDoc.SetNewArrayIndex("ResignationDates", iResig)
        oDoc.SetNewArrayIndex("ResignationNames", iResig)
        oDoc.SetNewArrayIndex("ResignationRoles", iResig)
        oDoc.ListOfResignedOfficers = lstResignations

        ' With an empty list iResig is -1 and nothing is written, although ResignedOfficers is
        ' still set to True.
        For i As Integer = 0 To iResig

            iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
            oDoc.SetBookMark("resignationDate", CStr(lstResignations.Item(i).AppointmentDate), iBkMkCnt)

            iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
            oDoc.SetBookMark("resignedName", lstResignations.Item(i).OfficerName, iBkMkCnt)

            iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
            oDoc.SetBookMark("resignedRole", lstResignations.Item(i).Role, iBkMkCnt)

            oDoc.SetArray("ResignationDates", CStr(lstResignations.Item(i).AppointmentDate), i)
            oDoc.SetArray("ResignationNames", lstResignations.Item(i).OfficerName, i)
            oDoc.SetArray("ResignationRoles", lstResignations.Item(i).Role, i)

        Next


    End Sub

    ''' <summary>
    ''' Nine bookmarks per dividend, mixing values from the DividendPaid item and its ShareCapital
    ''' share data. Numbers go through CStr with no fixed decimals, so 0.5 stays "0.5", unlike the
    ''' formatted output in SetBookMarksDividendSelect.
    ''' </summary>
    Private Sub SetBookMarksDividendsPaid(ByVal lstDivs As List(Of ClsDividend.DividendPaid), ByVal oDoc As MailMergeDocument)

        ' All nine arrays are sized with the same last index, so position i in each array
        ' describes the same dividend.
        Dim iDivs As Integer = lstDivs.Count - 1

        oDoc.DividendsPaid = True
        oDoc.SetNewArrayIndex("DividendPaymentDates", iDivs)
        oDoc.SetNewArrayIndex("ShareCurrencies", iDivs)
        oDoc.SetNewArrayIndex("ShareValues", iDivs)
        oDoc.SetNewArrayIndex("DividendAmounts", iDivs)
        oDoc.SetNewArrayIndex("ShareholdersAsOfDates", iDivs)
        oDoc.SetNewArrayIndex("ShareClasses", iDivs)
        oDoc.SetNewArrayIndex("ShareDescs", iDivs)
        oDoc.SetNewArrayIndex("DividendRatePerShares", iDivs)
        oDoc.SetNewArrayIndex("DividendDescs", iDivs)
        oDoc.ListOfDividendPaid = lstDivs

        Dim oShareData As clsShareData
        Dim sClass, sGroup As String
        Dim oDivPaid As ClsDividend.DividendPaid
        Dim iBkMkCnt As Integer = oDoc.GetLastArrayIndex(oDoc.Bookmarks)

        For i As Integer = 0 To iDivs

            ' The share data is read from each dividend, so different dividends may refer to
            ' different share classes.
            oShareData = lstDivs.Item(i).ShareCapital
            oDivPaid = lstDivs.Item(i)

            iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
            oDoc.SetBookMark("dividendPaymentDate", oDivPaid.PaymentDate, iBkMkCnt)

            iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
            oDoc.SetBookMark("shareCurrency", oShareData.Currency, iBkMkCnt)

            iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
            oDoc.SetBookMark("nominalShareValue", CStr(oShareData.NominalShareValue), iBkMkCnt)

            iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
            oDoc.SetBookMark("totalDividendAmount", CStr(oDivPaid.TotalRate), iBkMkCnt)

            iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
            oDoc.SetBookMark("shareholdersAsOfDate", CStr(oDivPaid.Holdexdate), iBkMkCnt)

            iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
            ' The shareType bookmark takes ShareType, and shareDesc further down takes ShareClass.
            ' In the array section the ShareType value goes to ShareClasses and ShareClass goes to
            ' ShareDescs.
            oDoc.SetBookMark("shareType", CStr(oShareData.ShareType), iBkMkCnt)

            iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
            oDoc.SetBookMark("dividendRatePerShare", CStr(oDivPaid.getDividendRatePerShare), iBkMkCnt)

            iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
            oDoc.SetBookMark("dividendDesc", CStr(oDivPaid.DescriptionofDiv), iBkMkCnt)

            iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
            oDoc.SetBookMark("shareDesc", CStr(oShareData.ShareClass), iBkMkCnt)

            ' These array writes repeat the bookmark values in the same order. PaymentDate and
            ' DescriptionofDiv are passed here without CStr.
            oDoc.SetArray("DividendPaymentDates", oDivPaid.PaymentDate, i)
            oDoc.SetArray("ShareCurrencies", oShareData.Currency, i)
            oDoc.SetArray("ShareValues", CStr(oShareData.NominalShareValue), i)
            oDoc.SetArray("DividendAmounts", CStr(oDivPaid.TotalRate), i)
            oDoc.SetArray("ShareholdersAsOfDates", CStr(oDivPaid.Holdexdate), i)
            oDoc.SetArray("ShareClasses", oShareData.ShareType, i)
            oDoc.SetArray("ShareDescs", CStr(oShareData.ShareClass), i)
            oDoc.SetArray("DividendRatePerShares", CStr(oDivPaid.getDividendRatePerShare), i)
            oDoc.SetArray("DividendDescs", oDivPaid.DescriptionofDiv, i)


        Next


    End Sub

    ''' <summary>
    ''' Fills bookmarks for a single chosen dividend only and sets no arrays, so templates using
    ''' this flag get one set of values. Bookmark and field names match the list version, but the
    ''' sources differ: shareType takes ShareClass and shareDesc takes Description.
    ''' </summary>
    Private Sub SetBookMarksDividendSelect(ByVal oDividend As ClsDividend.DividendPaid, ByVal oDoc As MailMergeDocument)

        oDoc.DividendSelect = True

        Dim oShareData As clsShareData = oDividend.ShareCapital
        Dim sClass, sGroup As String

        Dim iBkMkCnt As Integer = oDoc.GetLastArrayIndex(oDoc.Bookmarks)

        iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
        oDoc.SetBookMark("shareType", oShareData.ShareClass, iBkMkCnt)

        iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
        ' FormatNumber is given 2 decimals, a leading zero, no parentheses for negatives and the
        ' default digit grouping. With comma grouping, 1234.5 becomes "1,234.50" and 0.5 becomes
        ' "0.50".
        oDoc.SetBookMark("totalDividendAmount", FormatNumber(oDividend.TotalRate, 2, True, False, TriState.UseDefault), iBkMkCnt)

        iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
        oDoc.SetBookMark("nominalShareValue", FormatNumber(oShareData.NominalShareValue, 2, True, False, TriState.UseDefault), iBkMkCnt)


        iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
        oDoc.SetBookMark("dividendPaymentDate", CStr(oDividend.PaymentDate), iBkMkCnt)

        iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
        oDoc.SetBookMark("shareholdersAsOfDate", CStr(oDividend.Holdexdate), iBkMkCnt)

        iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
        oDoc.SetBookMark("shareCurrency", oShareData.Currency, iBkMkCnt)

        iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
        oDoc.SetBookMark("dividendRatePerShare", FormatNumber(oDividend.getDividendRatePerShare, 2, True, False, TriState.UseDefault), iBkMkCnt)

        iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
        oDoc.SetBookMark("shareDesc", CStr(oShareData.Description), iBkMkCnt)


        iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
        oDoc.SetBookMark("dividendDesc", CStr(oDividend.DescriptionofDiv), iBkMkCnt)


    End Sub

    ''' <summary>
    ''' Flattens a dictionary of share class to allotment list into one run of bookmarks and one set
    ''' of arrays. Class-level values (type, nominal value, currency, description) are repeated for
    ''' every allotment of that class.
    ''' </summary>
    Private Sub SetBookMarksForShareTransfers(ByVal dicShrs As Dictionary(Of ClsShareList.ShareClass, List(Of ClsShareAllocated.ShareAllotted)), ByVal oDoc As MailMergeDocument)

        Dim lstSharesAllotted As List(Of ClsShareAllocated.ShareAllotted)
        Dim iBkMkCnt As Integer = oDoc.GetLastArrayIndex(oDoc.Bookmarks)
        Dim iTot As Integer

        oDoc.SharesTransferred = True
        oDoc.DicOfTransferredShares = dicShrs

        ' Dictionary key order decides the order of entries in the arrays and bookmarks.
        For Each oClass As ClsShareList.ShareClass In dicShrs.Keys

            ' iTot is a running total over all classes seen so far, and the eleven arrays are
            ' re-sized with it on each pass.
            iTot += dicShrs(oClass).Count

            oDoc.SetNewArrayIndex("ShareTransferDates", iTot)
            oDoc.SetNewArrayIndex("ShareTypesTransferred", iTot)
            oDoc.SetNewArrayIndex("NominalShareValuesTransferred", iTot)
            oDoc.SetNewArrayIndex("NumberOfSharesTransferred", iTot)
            oDoc.SetNewArrayIndex("AmountsPerShareTransferred", iTot)
            oDoc.SetNewArrayIndex("CurrenciesTransferred", iTot)
            oDoc.SetNewArrayIndex("TotalPayableTransferred", iTot)
            oDoc.SetNewArrayIndex("TotalPaidTransferred", iTot)
            oDoc.SetNewArrayIndex("TransferredFrom", iTot)
            oDoc.SetNewArrayIndex("TransferredTo", iTot)
            oDoc.SetNewArrayIndex("ShareDescsTransferred", iTot)

            lstSharesAllotted = dicShrs(oClass)

            For i As Integer = 0 To lstSharesAllotted.Count - 1

                ' Maps the position within the current class to a position in the flattened
                ' arrays. With a first class of 3 allotments, iTot is 3 and iIdx runs 0 to 2. A
                ' second class of 2 then makes iTot 5, so iIdx runs 5-2+0=3 to 4.
                Dim iIdx As Integer = iTot - lstSharesAllotted.Count + i

                ' Eleven bookmarks per allotment, using the running counter carried across
                ' classes. This counter is separate from iIdx.
                iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
                oDoc.SetBookMark("dateTransferred", lstSharesAllotted(i).DateAllocated, iBkMkCnt)

                iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
                oDoc.SetBookMark("shareTypeTransferred", CStr(oClass.ShareType), iBkMkCnt)

                iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
                oDoc.SetBookMark("nominalShareValueTransferred", CStr(oClass.NominalValue), iBkMkCnt)

                iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
                oDoc.SetBookMark("numberOfSharesTransferred", CStr(lstSharesAllotted(i).NumberofShares), iBkMkCnt)

                iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
                ' The amount per share is filled from the class's NominalValue, the same value as
                ' the nominal bookmark above.
                oDoc.SetBookMark("amountPerShareTransferred", CStr(oClass.NominalValue), iBkMkCnt)

                iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
                oDoc.SetBookMark("currencyTransferred", CStr(oClass.sCurrency), iBkMkCnt)

                iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
                oDoc.SetBookMark("totalPayableTransferred", CStr(lstSharesAllotted(i).TotalPayable), iBkMkCnt)

                iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
                oDoc.SetBookMark("totalPaidTransferred", CStr(lstSharesAllotted(i).TotalPaid), iBkMkCnt)

                iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
                oDoc.SetBookMark("transferredFrom", lstSharesAllotted(i).MemberName, iBkMkCnt)

                iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
                oDoc.SetBookMark("transferredTo", lstSharesAllotted(i).ToMemberName, iBkMkCnt)

                iBkMkCnt += 1 : oDoc.SetNewBookmarkIndex(iBkMkCnt) : oDoc.SetNewBookmarkValueIndex(iBkMkCnt)
                oDoc.SetBookMark("shareDescTransferred", CStr(oClass.sClass), iBkMkCnt)

                oDoc.SetArray("ShareTransferDates", CStr(lstSharesAllotted(i).DateAllocated), iIdx)
                oDoc.SetArray("ShareTypesTransferred", CStr(oClass.ShareType), iIdx)
                oDoc.SetArray("NominalShareValuesTransferred", CStr(oClass.NominalValue), iIdx)
                oDoc.SetArray("NumberOfSharesTransferred", CStr(lstSharesAllotted(i).NumberofShares), iIdx)
                oDoc.SetArray("AmountsPerShareTransferred", CStr(oClass.NominalValue), iIdx)
                oDoc.SetArray("CurrenciesTransferred", CStr(oClass.sCurrency), iIdx)
                oDoc.SetArray("TotalPayableTransferred", CStr(lstSharesAllotted(i).TotalPayable), iIdx)
                oDoc.SetArray("TotalPaidTransferred", CStr(lstSharesAllotted(i).TotalPaid), iIdx)
                oDoc.SetArray("TransferredFrom", lstSharesAllotted(i).MemberName, iIdx)
                oDoc.SetArray("TransferredTo", lstSharesAllotted(i).ToMemberName, iIdx)
                oDoc.SetArray("ShareDescsTransferred", CStr(oClass.sClass), iIdx)

            Next

        Next


    End Sub

    ''' <summary>
    ''' Hands the allocation dictionary to SetBookMarkShares with 1 as the third argument.
    ''' </summary>
    Private Sub SetBookMarksForSharesAllocated(ByVal dicShares As Dictionary(Of ClsShareList.ShareClass, List(Of ClsShareAllocated.ShareAllotted)), ByVal oDoc As MailMergeDocument)

        SetBookMarkShares(dicShares, oDoc, 1)

    End Sub

    ''' <summary>
    ''' Copies the template to a new file, edits the copy in place, and returns the copy's path.
    ''' When oPDFSec is given, its FileLocation and FileName decide the target. Otherwise the name
    ''' is sFileName plus a timestamp under sDocumentPath.
    ''' </summary>
    Public Function ProcessBookMarksII(ByVal oDoc As MailMergeDocument, ByVal sTemplateFile As String, ByVal sFileName As String, ByVal sDocumentPath As String, Optional ByVal oPDFSec As clsDocumentSecure = Nothing) As String

        Dim dtTime As Date = Now
        Dim docBody As DocumentFormat.OpenXml.Wordprocessing.Body
        Dim doc As WordprocessingDocument

        Dim fld As DocumentFormat.OpenXml.Wordprocessing.Text
        Dim sDocumentName As String
        Dim dict As Dictionary(Of String, String)

        ' The copy, and so the assignment of sDocumentName, happens only when the template file
        ' exists.
        If File.Exists(sTemplateFile) Then
            Dim sFile As String = Path.GetFileNameWithoutExtension(sTemplateFile)
            Try

                If oPDFSec IsNot Nothing Then
                    sDocumentName = Utility.SetFilePath(oPDFSec.FileLocation, oPDFSec.FileName)
                Else
                    ' Slashes in the short date and colons in the long time become underscores,
                    ' and the millisecond count is appended directly. A time of 10:15:30 with 42
                    ' ms gives "10_15_3042".
                    Dim sDate As String = Replace(Now.ToShortDateString, "/", "_")
                    Dim sUnder As String = "_"
                    Dim sTime As String = Replace(Now.ToLongTimeString, ":", "_")
                    Dim iMS As Integer = Now.Millisecond

                    Dim sDateTime As String = sDate & sUnder & sTime & iMS.ToString
                    ' File.Copy without overwrite throws if the target exists. The millisecond
                    ' stamp keeps generated names distinct, but a fixed oPDFSec name that already
                    ' exists reaches the catch below.
                    sDocumentName = Utility.SetFilePath(sDocumentPath, "\" & sFileName & "_" & sDateTime & ".docx")
                End If

                ' Copy errors are shown in a message box and then rethrown.
                File.Copy(sTemplateFile, sDocumentName)

            Catch ex As Exception
                MsgBox(ex.ToString)
                Throw
            End Try
        End If
        Try
            ' Open errors are likewise shown in a message box and then rethrown.
            doc = WordprocessingDocument.Open(sDocumentName, True)
            ' Any failure to open the copy or reach its body is shown and rethrown, so the editing
            ' steps below start only with a valid doc and docBody.
            Dim docMain As Document = doc.MainDocumentPart.Document

            docBody = doc.MainDocumentPart.Document.Body

        Catch ex As Exception
            MsgBox(ex.ToString)
            Throw
        End Try

        Try
        ' Pass one only queues paragraphs in lstParagraphsRemoved. Removing them while Descendants
        ' is still being enumerated would change the tree under the enumerator.
        removeUnNeededParagraphs(oDoc, docBody)


        doc.MainDocumentPart.Document.Save()
        ' The queued paragraphs are detached here, after the enumeration has finished.
        For Each par As Paragraph In lstParagraphsRemoved
            par.Remove()
        Next

        doc.MainDocumentPart.Document.Save()

        ' Runs only after removal, so repeated blocks are built from the paragraphs that were
        ' kept.
        addNewParagraphsForMultipleBlocksOfData(oDoc, docBody)

        doc.MainDocumentPart.Document.Save()

        ' Field values are filled after the repeated blocks exist, then the start, end and repeat
        ' tags are stripped last. Keep this order when adding steps.
        replaceBookmarkFieldsWithValues(docBody, oDoc)

        removeStartEndAndRepeatTags(docBody)

        doc.MainDocumentPart.Document.Save()
        Finally
            ' The package is closed whether or not a step throws. This block is reached only after
            ' the open succeeded, because open errors leave the function earlier.
            doc.Close()
        End Try

        Return sDocumentName

    End Function

    ''' <summary>
    ''' Follows the same sequence as ProcessBookMarksII. The output name is built from the
    ''' template's own base name plus the timestamp, joined to sDocumentPath with a literal
    ''' backslash rather than through Utility.SetFilePath.
    ''' </summary>
    Public Function ProcessBookMarks(ByVal oDoc As MailMergeDocument, ByVal sTemplateFile As String, ByVal sDocumentPath As String) As String

        Dim dtTime As Date = Now
        Dim docBody As DocumentFormat.OpenXml.Wordprocessing.Body
        Dim doc As WordprocessingDocument

        Dim fld As DocumentFormat.OpenXml.Wordprocessing.Text
        Dim sDocumentName As String
        Dim dict As Dictionary(Of String, String)

        If File.Exists(sTemplateFile) Then
            Dim sFile As String = Path.GetFileNameWithoutExtension(sTemplateFile)
            Try
                Dim sTempFile As String = Path.GetFileNameWithoutExtension(sTemplateFile)

                Dim sDate As String = Replace(Now.ToShortDateString, "/", "_")
                Dim sUnder As String = "_"
                Dim sTime As String = Replace(Now.ToLongTimeString, ":", "_")
                Dim iMS As Integer = Now.Millisecond

                Dim sDateTime As String = sDate & sUnder & sTime & iMS.ToString

                ' For a template named Minutes.docx, the result is
                ' sDocumentPath\Minutes_<date>_<time><ms>.docx, with the same underscore
                ' substitutions as ProcessBookMarksII.
                sDocumentName = sDocumentPath & "\" & sTempFile & "_" & sDateTime & ".docx"
                File.Copy(sTemplateFile, sDocumentName)

            Catch ex As Exception
                MsgBox(ex.ToString)
                Throw
            End Try
        End If
        Try
            doc = WordprocessingDocument.Open(sDocumentName, True)
            Dim docMain As Document = doc.MainDocumentPart.Document

            docBody = doc.MainDocumentPart.Document.Body

        Catch ex As Exception
            MsgBox(ex.ToString)
            Throw
        End Try

        Try
        removeUnNeededParagraphs(oDoc, docBody)


        doc.MainDocumentPart.Document.Save()
        ' Removal happens after the first save and outside the paragraph enumeration in
        ' removeUnNeededParagraphs.
        For Each par As Paragraph In lstParagraphsRemoved
            par.Remove()
        Next

        doc.MainDocumentPart.Document.Save()

        addNewParagraphsForMultipleBlocksOfData(oDoc, docBody)

        doc.MainDocumentPart.Document.Save()

        replaceBookmarkFieldsWithValues(docBody, oDoc)

        removeStartEndAndRepeatTags(docBody)

        doc.MainDocumentPart.Document.Save()
        Finally
            doc.Close()
        End Try

        Return sDocumentName

    End Function


    ''' <summary>
    ''' Walks every paragraph and hands each complete merge field, after PreProcessMergeField, to
    ''' checkForRemovalofParagraphWithField. A paragraph with no fields at all is queued for removal
    ''' when any of the five bNo flags is set. Nothing is detached here; callers remove the queued
    ''' paragraphs afterwards.
    ''' </summary>
    Public Sub removeUnNeededParagraphs(ByVal oDoc As MailMergeDocument, ByVal docBody As DocumentFormat.OpenXml.Wordprocessing.Body)

        Dim sFN As String
        Dim sFld As String
        Dim bSin As Boolean

        ' A simple field holds its whole instruction and is read on its own. A field code may be
        ' split over several FieldCode elements; the pieces are joined in sFld until the text
        ' holds the "\* MERGEFORMAT " switch or the next run holds a field character, either of
        ' which ends one field.
        For Each par As Paragraph In docBody.Descendants(Of DocumentFormat.OpenXml.Wordprocessing.Paragraph)()
            ' bSimpField and bFieldCd are class fields reset for every paragraph. Each is passed
            ' as False for the first field of its kind in a paragraph and True for the ones after
            ' it.
            bSimpField = False
            bFieldCd = False

            ' Each simple field holds its whole instruction, and bSin is cleared so that no
            ' partial field code is carried into the next join.
            For Each simp As SimpleField In par.Descendants(Of SimpleField)()
                sFN = GetFieldName(simp)

                sFld = simp.Instruction.InnerText

                If sFld.Length > 0 Then
                    bSin = False
                    sFld = GlobalFunctions.PreProcessMergeField(sFld)
                    sFN = GetFieldName(sFld)
                    checkForRemovalofParagraphWithField(sFN, par, bSimpField, oDoc)
                    bSimpField = True
                End If
            Next
            bFieldCd = False

            ' bSin is local to the method and not reset per paragraph. A field code still
            ' incomplete when a paragraph ends keeps being joined with the next paragraph's field
            ' codes.
            For Each fldCode As FieldCode In par.Descendants(Of FieldCode)
                sFN = GetFieldName(fldCode)

                If bSin = False Then
                    sFld = fldCode.InnerXml
                    bSin = True
                Else
                    sFld = sFld + fldCode.InnerXml
                End If

                ' Only when the joined text counts as complete is the field name taken from the
                ' whole string rather than from one piece.
                If GlobalFunctions.IsFieldCodeComplete(sFld, fldCode) Then
                    bSin = False
                    sFld = GlobalFunctions.PreProcessMergeField(sFld)
                    sFN = GetFieldName(sFld)
                    checkForRemovalofParagraphWithField(sFN, par, bFieldCd, oDoc)
                    bFieldCd = True
                End If
            Next

            ' A paragraph counts as field-free when neither loop found a complete field, including
            ' one whose only field code stayed incomplete.
            If bSimpField = False And bFieldCd = False Then
                If bNoAppts = True Or bNoResigs = True Or bNoDivs = True Or bNoShars = True Or _
                    bNoTrans = True Then
                    lstParagraphsRemoved.Add(par)
                End If
            End If

        Next

    End Sub



End Class
