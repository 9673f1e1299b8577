' Fills a MailMergeDocument with bookmark values and parallel arrays for share allotments, share
' certificates and meeting minutes. Each method appends its bookmarks after the last index the
' document reports through GetLastArrayIndex. SetBookMarkShares and
' SetBookMarksForSharesNoCertificate write one group of allotment bookmarks per share, and they
' copy each share into the ShareAllotment arrays under one running position that spans every share
' class. SetBookMarksForSharesWithCertificates runs SetBookMarkShares first and then adds the
' certificate fields after it. SetBookMarksNullShareCertificates and SetBookMarksForNoMinutes
' write the same bookmark names with empty text, so those names still get a value when there is no
' certificate or meeting. SetBookMarksMinutesFromMeeting writes the client and meeting bookmarks,
' then passes each section of the meeting that is not Nothing to its own method.
Imports System.Windows
Imports ClientManager_DAL
Imports System.Linq
Imports System.Collections.Generic

Partial Public Class clsMailMerge


    ''' <summary>
    ''' Writes allotment bookmarks and array entries for every share in every class of
    ''' dicShareCapAlloc, in the dictionary's key order. When iVersion is 1, each share gets ten
    ''' bookmarks, including shareholder name, number of shares and total paid. Any other value,
    ''' such as the 2 passed by SetBookMarksForSharesWithCertificates, leaves those three out and
    ''' writes seven, because that caller writes them itself from the certificate totals.
    ''' </summary>
    Private Sub SetBookMarkShares(ByVal dicShareCapAlloc As Dictionary(Of ClsShareList.ShareClass, List(Of ClsShareAllocated.ShareAllotted)), ByVal oDoc As MailMergeDocument, ByVal iVersion As Integer)

        ' j is the position of the current share across all classes and is never reset between
        ' classes, so the arrays hold one flat list of shares. iArrayIndex is the bookmark slot,
        ' and iOverallShareIndex is the array bound for the class being processed.
        Dim iArrayIndex, j, iOverallShareIndex As Integer

        ' The dictionary and the SharesAllocated flag are stored on the document before any
        ' bookmark is written.
        oDoc.DicOfAllottedShares = dicShareCapAlloc
        oDoc.SharesAllocated = True

        For Each oShareClass As ClsShareList.ShareClass In dicShareCapAlloc.Keys

            Dim lstShares As List(Of ClsShareAllocated.ShareAllotted) = dicShareCapAlloc.Item(oShareClass)
            ' This gives the last zero-based array position the class will reach. For example, a
            ' first class of 3 shares gives 0 + 3 = 3, which becomes 2. A second class of 2 shares
            ' then gives 3 + 2 = 5, which becomes 4.
            iOverallShareIndex = j + lstShares.Count

            ' The Else branch runs only when j + count is 0, meaning an empty class with no shares
            ' before it. The bound then stays at 0 (0 + 0) instead of going to -1.
            If iOverallShareIndex >= 1 Then
                iOverallShareIndex = iOverallShareIndex - 1
            Else
                iOverallShareIndex = iOverallShareIndex + lstShares.Count
            End If

            ' Every array name is given the same bound, so the parallel arrays stay the same
            ' length and a position j refers to one share in all of them.
            oDoc.SetNewArrayIndex("ShareAllotmentDates", iOverallShareIndex)
            oDoc.SetNewArrayIndex("ShareAllotmentNumberOfShares", iOverallShareIndex)
            oDoc.SetNewArrayIndex("ShareAllotmentShareholderNames", iOverallShareIndex)
            oDoc.SetNewArrayIndex("ShareAllotmentAmountPayablePer", iOverallShareIndex)
            oDoc.SetNewArrayIndex("ShareAllotmentShareTypes", iOverallShareIndex)
            oDoc.SetNewArrayIndex("ShareAllotmentShareDescriptions", iOverallShareIndex)
            oDoc.SetNewArrayIndex("ShareAllotmentTotalPayable", iOverallShareIndex)
            oDoc.SetNewArrayIndex("ShareAllotmentTotalPaid", iOverallShareIndex)
            oDoc.SetNewArrayIndex("ShareAllotmentNominalValues", iOverallShareIndex)
            oDoc.SetNewArrayIndex("ShareAllotmentShareDescriptions", iOverallShareIndex)
            oDoc.SetNewArrayIndex("ShareAllotmentCurrencies", iOverallShareIndex)

            ' The slot is read again for each class from the document's current bookmarks. Each
            ' bookmark below increments the slot before writing, so the first one lands at last +
            ' 1.
            iArrayIndex = oDoc.GetLastArrayIndex(oDoc.Bookmarks)

            ' An empty share list writes nothing and leaves j unchanged, but the bounds above have
            ' still been set.
            For i = 0 To lstShares.Count - 1

                iArrayIndex = iArrayIndex + 1
                ' Each bookmark follows the same three steps on the same index: set the bookmark
                ' index, set the value index, then write the name and value. Keep these steps
                ' together so a name and its value share one slot.
                oDoc.SetNewBookmarkIndex(iArrayIndex)
                oDoc.SetNewBookmarkValueIndex(iArrayIndex)
                ' ToShortDateString follows the current culture's short date pattern. The array
                ' entry at the end of the loop stores DateAllocated without this conversion.
                oDoc.SetBookMark("allottedShareDate", lstShares(i).DateAllocated.ToShortDateString(), iArrayIndex)

                ' The shareholder name is written only for version 1.
                If iVersion = 1 Then
                    iArrayIndex = iArrayIndex + 1
                    oDoc.SetNewBookmarkIndex(iArrayIndex)
                    oDoc.SetNewBookmarkValueIndex(iArrayIndex)
                    oDoc.SetBookMark("allottedShareholderName", lstShares(i).MemberName, iArrayIndex)
                End If

                ' The number of shares is written only for version 1.
                If iVersion = 1 Then
                    iArrayIndex = iArrayIndex + 1
                    oDoc.SetNewBookmarkIndex(iArrayIndex)
                    oDoc.SetNewBookmarkValueIndex(iArrayIndex)
                    oDoc.SetBookMark("allottedNumberOfShares", lstShares(i).NumberofShares.ToString, iArrayIndex)
                End If

                iArrayIndex = iArrayIndex + 1
                oDoc.SetNewBookmarkIndex(iArrayIndex)
                oDoc.SetNewBookmarkValueIndex(iArrayIndex)
                ' Nominal value, share type, currency and description come from the class key, so
                ' they repeat for every share in that class.
                oDoc.SetBookMark("allottedNominalShareValue", oShareClass.NominalValue.ToString, iArrayIndex)

                iArrayIndex = iArrayIndex + 1
                oDoc.SetNewBookmarkIndex(iArrayIndex)
                oDoc.SetNewBookmarkValueIndex(iArrayIndex)
                oDoc.SetBookMark("allottedAmountPayablePerShare", lstShares(i).AmountPayable.ToString, iArrayIndex)

                iArrayIndex = iArrayIndex + 1
                oDoc.SetNewBookmarkIndex(iArrayIndex)
                oDoc.SetNewBookmarkValueIndex(iArrayIndex)
                oDoc.SetBookMark("allottedShareType", oShareClass.ShareType.ToString, iArrayIndex)

                iArrayIndex = iArrayIndex + 1
                oDoc.SetNewBookmarkIndex(iArrayIndex)
                oDoc.SetNewBookmarkValueIndex(iArrayIndex)
                ' The currency bookmark holds whatever sign ConvertToMonetarySign returns for this
                ' class.
                oDoc.SetBookMark("allottedShareCurrency", oShareClass.ConvertToMonetarySign(), iArrayIndex)

                iArrayIndex = iArrayIndex + 1
                oDoc.SetNewBookmarkIndex(iArrayIndex)
                oDoc.SetNewBookmarkValueIndex(iArrayIndex)
                oDoc.SetBookMark("allottedTotalPayable", lstShares(i).TotalPayable.ToString, iArrayIndex)

                ' Total paid is written only for version 1.
                If iVersion = 1 Then
                    iArrayIndex = iArrayIndex + 1
                    oDoc.SetNewBookmarkIndex(iArrayIndex)
                    oDoc.SetNewBookmarkValueIndex(iArrayIndex)
                    oDoc.SetBookMark("allottedTotalPaid", lstShares(i).TotalPaid.ToString, iArrayIndex)
                End If

                iArrayIndex = iArrayIndex + 1
                oDoc.SetNewBookmarkIndex(iArrayIndex)
                oDoc.SetNewBookmarkValueIndex(iArrayIndex)
                oDoc.SetBookMark("allottedShareDesc", oShareClass.sClass.ToString, iArrayIndex)

                ' The array entries are written for every version, including the name, total paid
                ' and number of shares that version 2 leaves out of the bookmarks. Dates and
                ' amount payable per share go in as their own values, and the other fields are
                ' converted to strings first.
                oDoc.SetArray("ShareAllotmentDates", lstShares(i).DateAllocated, j)
                oDoc.SetArray("ShareAllotmentShareholderNames", lstShares(i).MemberName, j)
                oDoc.SetArray("ShareAllotmentAmountPayablePer", lstShares(i).AmountPayable, j)
                oDoc.SetArray("ShareAllotmentShareTypes", oShareClass.ShareType.ToString, j)
                oDoc.SetArray("ShareAllotmentCurrencies", oShareClass.ConvertToMonetarySign(), j)
                oDoc.SetArray("ShareAllotmentTotalPayable", lstShares(i).TotalPayable.ToString, j)
                oDoc.SetArray("ShareAllotmentTotalPaid", lstShares(i).TotalPaid.ToString, j)
                oDoc.SetArray("ShareAllotmentNominalValues", oShareClass.NominalValue.ToString, j)
                oDoc.SetArray("ShareAllotmentShareDescriptions", oShareClass.sClass.ToString, j)
                oDoc.SetArray("ShareAllotmentNumberOfShares", lstShares(i).NumberofShares.ToString, j)

                ' j moves forward once per share, after all ten array entries for that share are
                ' written at the same position.
                j = j + 1

            Next

        Next

    End Sub

    ''' <summary>
    ''' Writes the full ten-bookmark allotment group for each share and fills the same
    ''' ShareAllotment arrays as SetBookMarkShares. Unlike SetBookMarkShares, it does not store the
    ''' dictionary on the document or set SharesAllocated.
    ''' </summary>
    Public Sub SetBookMarksForSharesNoCertificate(ByVal dicShareCapAlloc As Dictionary(Of ClsShareList.ShareClass, List(Of ClsShareAllocated.ShareAllotted)), ByVal oDoc As MailMergeDocument)

        Dim j, iArrayIndex As Integer

        For Each oShareClass As ClsShareList.ShareClass In dicShareCapAlloc.Keys

            ' The shares come from the class's own getShareAllocation, not from the dictionary's
            ' value. Here the dictionary supplies only the classes and their order.
            Dim lstShares As List(Of ClsShareAllocated.ShareAllotted) = oShareClass.getShareAllocation

            ' The bound is the last position this class will reach, j + count - 1. For example, 3
            ' shares starting at j = 4 give 6. There is no special case for an empty first class,
            ' so that case yields -1.
            iArrayIndex = j + lstShares.Count - 1

            oDoc.SetNewArrayIndex("ShareAllotmentDates", iArrayIndex)
            oDoc.SetNewArrayIndex("ShareAllotmentNumberOfShares", iArrayIndex)
            oDoc.SetNewArrayIndex("ShareAllotmentShareholderNames", iArrayIndex)
            oDoc.SetNewArrayIndex("ShareAllotmentAmountPayablePer", iArrayIndex)
            oDoc.SetNewArrayIndex("ShareAllotmentShareTypes", iArrayIndex)
            oDoc.SetNewArrayIndex("ShareAllotmentShareDescriptions", iArrayIndex)
            oDoc.SetNewArrayIndex("ShareAllotmentTotalPayable", iArrayIndex)
            oDoc.SetNewArrayIndex("ShareAllotmentTotalPaid", iArrayIndex)
            oDoc.SetNewArrayIndex("ShareAllotmentNominalValues", iArrayIndex)
            oDoc.SetNewArrayIndex("ShareAllotmentShareDescriptions", iArrayIndex)
            oDoc.SetNewArrayIndex("ShareAllotmentCurrencies", iArrayIndex)

            ' This method starts at last + 1 and increments after each bookmark, not before it as
            ' SetBookMarkShares does. The resulting slots are the same.
            iArrayIndex = oDoc.GetLastArrayIndex(oDoc.Bookmarks) + 1

            ' For each share the bookmarks are written in a fixed order: date, name, number,
            ' nominal value, amount payable per share, type, currency, total payable, total paid
            ' and description.
            For i = 0 To lstShares.Count - 1
                oDoc.SetNewBookmarkIndex(iArrayIndex)
                oDoc.SetNewBookmarkValueIndex(iArrayIndex)
                oDoc.SetBookMark("allottedShareDate", lstShares(i).DateAllocated.ToShortDateString, iArrayIndex)

                iArrayIndex = iArrayIndex + 1
                oDoc.SetNewBookmarkIndex(iArrayIndex)
                oDoc.SetNewBookmarkValueIndex(iArrayIndex)
                oDoc.SetBookMark("allottedShareholderName", lstShares(i).MemberName, iArrayIndex)

                iArrayIndex = iArrayIndex + 1
                oDoc.SetNewBookmarkIndex(iArrayIndex)
                oDoc.SetNewBookmarkValueIndex(iArrayIndex)
                oDoc.SetBookMark("allottedNumberOfShares", lstShares(i).NumberofShares.ToString, iArrayIndex)

                iArrayIndex = iArrayIndex + 1
                oDoc.SetNewBookmarkIndex(iArrayIndex)
                oDoc.SetNewBookmarkValueIndex(iArrayIndex)
                oDoc.SetBookMark("allottedNominalShareValue", oShareClass.NominalValue.ToString, iArrayIndex)

                iArrayIndex = iArrayIndex + 1
                oDoc.SetNewBookmarkIndex(iArrayIndex)
                oDoc.SetNewBookmarkValueIndex(iArrayIndex)
                oDoc.SetBookMark("allottedAmountPayablePerShare", lstShares(i).AmountPayable.ToString, iArrayIndex)

                iArrayIndex = iArrayIndex + 1
                oDoc.SetNewBookmarkIndex(iArrayIndex)
                oDoc.SetNewBookmarkValueIndex(iArrayIndex)
                oDoc.SetBookMark("allottedShareType", oShareClass.ShareType.ToString, iArrayIndex)

                iArrayIndex = iArrayIndex + 1
                oDoc.SetNewBookmarkIndex(iArrayIndex)
                oDoc.SetNewBookmarkValueIndex(iArrayIndex)
                oDoc.SetBookMark("allottedShareCurrency", oShareClass.ConvertToMonetarySign(), iArrayIndex)

                iArrayIndex = iArrayIndex + 1
                oDoc.SetNewBookmarkIndex(iArrayIndex)
                oDoc.SetNewBookmarkValueIndex(iArrayIndex)
                oDoc.SetBookMark("allottedTotalPayable", lstShares(i).TotalPayable.ToString, iArrayIndex)

                iArrayIndex = iArrayIndex + 1
                oDoc.SetNewBookmarkIndex(iArrayIndex)
                oDoc.SetNewBookmarkValueIndex(iArrayIndex)
                oDoc.SetBookMark("allottedTotalPaid", lstShares(i).TotalPaid.ToString, iArrayIndex)

                iArrayIndex = iArrayIndex + 1
                oDoc.SetNewBookmarkIndex(iArrayIndex)
                oDoc.SetNewBookmarkValueIndex(iArrayIndex)
                oDoc.SetBookMark("allottedShareDesc", oShareClass.sClass.ToString, iArrayIndex)
                ' This final increment moves the slot past the description, so the next share's
                ' date bookmark does not overwrite it.
                iArrayIndex = iArrayIndex + 1

                ' The array entries match SetBookMarkShares field for field, using the running
                ' position j.
                oDoc.SetArray("ShareAllotmentDates", lstShares(i).DateAllocated, j)
                oDoc.SetArray("ShareAllotmentShareholderNames", lstShares(i).MemberName, j)
                oDoc.SetArray("ShareAllotmentAmountPayablePer", lstShares(i).AmountPayable, j)
                oDoc.SetArray("ShareAllotmentShareTypes", oShareClass.ShareType.ToString, j)
                oDoc.SetArray("ShareAllotmentCurrencies", oShareClass.ConvertToMonetarySign(), j)
                oDoc.SetArray("ShareAllotmentTotalPayable", lstShares(i).TotalPayable.ToString, j)
                oDoc.SetArray("ShareAllotmentTotalPaid", lstShares(i).TotalPaid.ToString, j)
                oDoc.SetArray("ShareAllotmentNominalValues", oShareClass.NominalValue.ToString, j)
                oDoc.SetArray("ShareAllotmentShareDescriptions", oShareClass.sClass.ToString, j)
                oDoc.SetArray("ShareAllotmentNumberOfShares", lstShares(i).NumberofShares.ToString, j)

                ' j carries over into the next class, which keeps the arrays as one continuous
                ' list across classes.
                j = j + 1

            Next
        Next

    End Sub

    ''' <summary>
    ''' Builds the bookmarks for a share certificate. It first writes the version-2 allotment
    ''' bookmarks for the shares, then adds certificate number, date, signatures, payment wording,
    ''' totals, holder name, address and seal wording in that order.
    ''' </summary>
    Public Sub SetBookMarksForSharesWithCertificates(ByVal dicShareCapAlloc As Dictionary(Of ClsShareList.ShareClass, List(Of ClsShareAllocated.ShareAllotted)), ByVal oShareCert As ShareCertificate, ByVal oDoc As MailMergeDocument)

        Dim iArrayIndex As Integer
        Dim sHolder As String
        Dim sFirstSign, sSecondSign, sSigning, sCloseAdd As String
        Dim sCloseString As Long
        Dim list() As String


        ' The signing line is a row of dots whose length comes from the saved CM+ setting
        ' Controls/SigningDots, with a default of 50. CInt throws if the stored setting is not
        ' numeric.
        sSigning = StrDup(CInt(GetSetting(appName:="CM+", Section:="Controls", Key:="SigningDots", Default:="50")), CChar("."))

        oDoc.ShareCertificate = True

        ' Version 2 skips the per-share name, number and total paid bookmarks. Those three names
        ' are written below once, from the certificate's own values.
        SetBookMarkShares(dicShareCapAlloc, oDoc, 2)

        ' The certificate bookmarks start after whatever SetBookMarkShares has just appended.
        iArrayIndex = oDoc.GetLastArrayIndex(oDoc.Bookmarks) + 1

        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("shareCertificateNo", oShareCert.CertificateNo, iArrayIndex)

        iArrayIndex = iArrayIndex + 1

        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        ' The certificate date is passed to SetBookMark as it stands, with no formatting here.
        oDoc.SetBookMark("shareCertificateDate", oShareCert.CertificateDate, iArrayIndex)

        ' Each signing role gets a capitalised label in front of the dot line. A single signatory
        ' leaves the second signature empty.
        Select Case oShareCert.SignedBy

            Case ShareCertificate.SignedByType.TwoDirectors

                sFirstSign = "DIRECTOR" & sSigning

                sSecondSign = "DIRECTOR" & sSigning

            Case ShareCertificate.SignedByType.DirectorAndSecretary

                sFirstSign = "DIRECTOR" & sSigning

                sSecondSign = "SECRETARY" & sSigning

            Case ShareCertificate.SignedByType.DirectorPlusWitness

                sFirstSign = "DIRECTOR" & sSigning

                sSecondSign = "WITNESS" & sSigning

            Case ShareCertificate.SignedByType.Secretary

                sFirstSign = "SECRETARY" & sSigning

                sSecondSign = ""

            Case ShareCertificate.SignedByType.Director

                sFirstSign = "DIRECTOR" & sSigning

                sSecondSign = ""

            ' For any other SignedBy value, both signature bookmarks are just the dot line with no
            ' label.
            Case Else

                sFirstSign = sSigning

                sSecondSign = sSigning

        End Select

        iArrayIndex = iArrayIndex + 1

        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("shareCertificateSignedBy1", sFirstSign, iArrayIndex)

        iArrayIndex = iArrayIndex + 1

        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("shareCertificateSignedBy2", sSecondSign, iArrayIndex)

        iArrayIndex = iArrayIndex + 1

        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)

        ' The payment wording is a full phrase placed into the certificate text, chosen by whether
        ' the shares are marked fully paid.
        If oShareCert.FullyPaid = True Then

            oDoc.SetBookMark("shareCertificateSharePayment", "each of such shares has been fully paid", iArrayIndex)

        Else

            ' AmountPaid is placed into the phrase using its default ToString, with no currency
            ' sign added.
            oDoc.SetBookMark("shareCertificateSharePayment", "upon each of such shares the sum of " & oShareCert.AmountPaid.ToString & " has been paid", iArrayIndex)

        End If

        iArrayIndex = iArrayIndex + 1

        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        ' The number of shares and the total paid come from the certificate totals, not from any
        ' single allotment.
        oDoc.SetBookMark("allottedNumberOfShares", oShareCert.TotalNumberOfShares, iArrayIndex)

        iArrayIndex = iArrayIndex + 1

        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("allottedTotalPaid", oShareCert.GetTotalPaid, iArrayIndex)

        iArrayIndex = iArrayIndex + 1

        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)

        ' A sole holder is written by name only. A joint holding joins the main name with the
        ' joint names.
        If oShareCert.JointShareHolding = False Then

            oDoc.SetBookMark("allottedShareholderName", oShareCert.MainShareHolderName, iArrayIndex)

        Else

            ' The main name and the joint names are joined with a comma, and then the last comma
            ' is replaced by " and". For example, "A" with "B, C" becomes "A, B, C" and then "A, B
            ' and C". Because ", " is always appended, LastIndexOf always finds a comma. An empty
            ' joint list gives "A and ".
            sHolder = oShareCert.MainShareHolderName & ", " & oShareCert.JointShareHolderNames
            sCloseString = sHolder.LastIndexOf(",")
            sHolder = sHolder.Remove(sCloseString, 1).Insert(sCloseString, " and")
            oDoc.SetBookMark("allottedShareholderName", sHolder, iArrayIndex)

        End If

        ' When there is no address, sHolder becomes empty and neither the address array nor the
        ' address style is set on the document.
        If Not oShareCert.ShareholderAddress Is Nothing Then

            Dim oAdd As Address
            oAdd = oShareCert.ShareholderAddress

            ' Style 1 joins the address parts with a space, and styles 2 and 3 join them with ",
            ' ". For any other style sCloseAdd stays Nothing, which VB treats as an empty string,
            ' so the parts run together.
            If oShareCert.GetAddressStyle = 1 Then
                sCloseAdd = " "
            End If

            If oShareCert.GetAddressStyle = 2 Or oShareCert.GetAddressStyle = 3 Then
                sCloseAdd = ", "
            End If

            ' The order is fixed: premise, street, town, county, postcode, country. Empty parts
            ' still add their separator.
            sHolder = oAdd.Premise
            sHolder = sHolder & sCloseAdd & oAdd.Street
            sHolder = sHolder & sCloseAdd & oAdd.Town
            sHolder = sHolder & sCloseAdd & oAdd.County
            sHolder = sHolder & sCloseAdd & oAdd.Postcode
            sHolder = sHolder & sCloseAdd & oAdd.Country

            ' Style 3 splits the joined text back into lines for the document's address array.
            ' Parts after the first keep the leading space from ", ", and any comma inside a part
            ' also splits that part.
            If oShareCert.GetAddressStyle = 3 Then
                list = sHolder.Split(","c)
                oDoc.ShareholdersAddress = list
            End If

            ' The style is passed to the document only when an address exists.
            oDoc.SetShareholderAddressStyle(oShareCert.GetAddressStyle)

        Else

            sHolder = ""

        End If

        iArrayIndex = iArrayIndex + 1

        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)

        ' With style 3 the address travels in ShareholdersAddress, so the bookmark itself is left
        ' empty.
        If oShareCert.GetAddressStyle <> 3 Then
            oDoc.SetBookMark("shareCertificateShareholderAddress", sHolder, iArrayIndex)
        Else
            oDoc.SetBookMark("shareCertificateShareholderAddress", "", iArrayIndex)
        End If


        iArrayIndex = iArrayIndex + 1

        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)

        ' The seal wording differs by whether a common seal is used. Both forms print the
        ' certificate date as dd/MM/yyyy with two-digit day and month, whatever the current
        ' culture.
        If oShareCert.CommonSealofCompany = False Then

            oDoc.SetBookMark("shareCertificateCommonSeal", "Executed by said company on " & String.Format("{0:dd/MM/yyyy}", oShareCert.CertificateDate),
                            iArrayIndex)
        Else

            oDoc.SetBookMark("shareCertificateCommonSeal", "Given under the common seal of the said company on " & String.Format("{0:dd/MM/yyyy}", oShareCert.CertificateDate), iArrayIndex)

        End If

    End Sub


    ''' <summary>
    ''' Writes every certificate bookmark name with empty text and clears the ShareCertificate flag.
    ''' The names match those written by SetBookMarksForSharesWithCertificates, so they still
    ''' resolve when no certificate is produced.
    ''' </summary>
    Public Sub SetBookMarksNullShareCertificates(ByVal oDoc As MailMergeDocument)

        Dim iArrayIndex As Integer

        oDoc.ShareCertificate = False

        iArrayIndex = oDoc.GetLastArrayIndex(oDoc.Bookmarks) + 1

        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("shareCertificateNo", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1

        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("shareCertificateDate", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1

        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("shareCertificateSignedBy1", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1

        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("shareCertificateSignedBy2", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1

        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("shareCertificateSharePayment", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1

        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("allottedNumberOfShares", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1

        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("allottedTotalPaid", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1

        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("allottedShareholderName", "", iArrayIndex)

        ' The address array is set to one empty line rather than an empty array.
        oDoc.ShareholdersAddress = {""}

        iArrayIndex = iArrayIndex + 1

        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("shareCertificateShareholderAddress", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1

        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("shareCertificateCommonSeal", "", iArrayIndex)

    End Sub

    ''' <summary>
    ''' Builds the minutes document. It sets the document type, writes the company bookmarks through
    ''' SetBookmarksClient, adds the venue and meeting date, and then hands each section that is not
    ''' Nothing to its own bookmark method.
    ''' </summary>
    Public Sub SetBookMarksMinutesFromMeeting(ByVal oMeet As Meeting, ByVal oDoc As MailMergeDocument)

        Dim iArrayIndex As Integer

        oDoc.DocType = MailMergeDocument.TypeOfDoc.Minutes

        ' The client bookmarks are written first, so the meeting bookmarks are numbered after
        ' them.
        SetBookmarksClient(oMeet.CompanyDetails, oDoc)

        oDoc.VenueDetails = oMeet.VenueDetails

        ' The slot is read once, just before the date bookmark. The section methods below read it
        ' again for themselves.
        iArrayIndex = oDoc.GetLastArrayIndex(oDoc.Bookmarks)

        iArrayIndex = iArrayIndex + 1

        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("dateMeeting", oMeet.DateOfMeeting.ToShortDateString(), iArrayIndex)

        ' The chairman is looked up in the officers present, so the signatory bookmark is written
        ' only when that list exists.
        If Not oMeet.OfficersPresent Is Nothing Then
            SetBookMarksForChairman(oMeet.OfficersPresent, oDoc, oMeet.Chairman)
            SetBookMarksForOfficersPresent(oMeet.OfficersPresent, oDoc)
        End If

        If Not oMeet.AppointedOfficers Is Nothing Then
            SetBookMarksForAppointments(oMeet.AppointedOfficers, oDoc)
        End If

        If Not oMeet.ResignedOfficers Is Nothing Then
            SetBookMarksForResignations(oMeet.ResignedOfficers, oDoc)
        End If

        If Not oMeet.DividendSelect Is Nothing Then
            SetBookMarksDividendSelect(oMeet.DividendSelect, oDoc)
        End If

        If Not oMeet.DividendsPaid Is Nothing Then
            SetBookMarksDividendsPaid(oMeet.DividendsPaid, oDoc)
        End If

        ' Allotted shares and transfers are the last sections written, after officers and
        ' dividends.
        If Not oMeet.ShareDetails Is Nothing Then
            SetBookMarksForSharesAllocated(oMeet.ShareDetails, oDoc)
        End If

        If Not oMeet.ShareTransferDetails Is Nothing Then
            SetBookMarksForShareTransfers(oMeet.ShareTransferDetails, oDoc)
        End If

    End Sub

    ''' <summary>
    ''' Writes every minutes bookmark with empty text and sets each section flag to False, so a
    ''' document without a meeting still has a value for each name. It does not set DocType or write
    ''' any client bookmarks.
    ''' </summary>
    Public Sub SetBookMarksForNoMinutes(ByVal oDoc As MailMergeDocument)

        Dim iArrayIndex As Integer

        iArrayIndex = oDoc.GetLastArrayIndex(oDoc.Bookmarks)

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("dateMeeting", "", iArrayIndex)

        ' The venue is set to one empty line rather than an empty array.
        oDoc.VenueDetails = {""}

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("signatory", "", iArrayIndex)

        ' The officers-present section is switched off, and the officer name and role bookmarks
        ' are blanked.
        oDoc.OfficersPresent = False

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("officerName", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("officerRole", "", iArrayIndex)

        ' The appointments section is switched off, and the appointment date, name and role
        ' bookmarks are blanked.
        oDoc.AppointedOfficers = False

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("appointmentDate", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("appointedName", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("appointedRole", "", iArrayIndex)

        ' The resignations section is switched off, and the resignation date, name and role
        ' bookmarks are blanked.
        oDoc.ResignedOfficers = False

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("resignationDate", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("resignedName", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("resignedRole", "", iArrayIndex)

        ' The dividend section is switched off, and its nine bookmarks, from share type to
        ' dividend description, are blanked.
        oDoc.DividendSelect = False

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("shareType", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("totalDividendAmount", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("nominalShareValue", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("dividendPaymentDate", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("shareholdersAsOfDate", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("shareCurrency", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("dividendRatePerShare", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("shareDesc", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("dividendDesc", "", iArrayIndex)

        ' The allotment section is switched off, and the same ten allotment names used by the
        ' share methods are blanked. The ShareAllotment arrays are not touched here.
        oDoc.SharesAllocated = False

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("allottedShareDate", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("allottedShareholderName", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("allottedNumberOfShares", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("allottedNominalShareValue", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("allottedAmountPayablePerShare", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("allottedShareType", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("allottedShareCurrency", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("allottedTotalPayable", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("allottedTotalPaid", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("allottedShareDesc", "", iArrayIndex)

        ' The transfer section is switched off, and its ten transfer bookmarks are blanked, ending
        ' with the share description.
        oDoc.SharesTransferred = False

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("dateTransferred", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("shareTypeTransferred", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("nominalShareValueTransferred", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("numberOfSharesTransferred", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("amountPerShareTransferred", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("currencyTransferred", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("totalPayableTransferred", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("totalPaidTransferred", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("transferredFrom", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("transferredTo", "", iArrayIndex)

        iArrayIndex = iArrayIndex + 1
        oDoc.SetNewBookmarkIndex(iArrayIndex)
        oDoc.SetNewBookmarkValueIndex(iArrayIndex)
        oDoc.SetBookMark("shareDescTransferred", "", iArrayIndex)

    End Sub

    ''' <summary>
    ''' Writes the signatory bookmark as "name (role)" for the officer whose OfficerName equals
    ''' sChair. If no officer matches, no signatory bookmark is written.
    ''' </summary>
    Private Sub SetBookMarksForChairman(ByVal lstOfficers As List(Of Officer), ByVal oDoc As MailMergeDocument, ByVal sChair As String)

        Dim iArrayIndex As Integer

        iArrayIndex = oDoc.GetLastArrayIndex(oDoc.Bookmarks) + 1

        For i = 0 To lstOfficers.Count - 1

            ' The index does not change inside the loop, so every officer that matches writes to
            ' the same slot.
            If lstOfficers(i).OfficerName = sChair Then
                oDoc.SetNewBookmarkIndex(iArrayIndex)
                oDoc.SetNewBookmarkValueIndex(iArrayIndex)
                oDoc.SetBookMark("signatory", lstOfficers(i).OfficerName & " (" & lstOfficers(i).Role & ")", iArrayIndex)
            End If

        Next

    End Sub

End Class
