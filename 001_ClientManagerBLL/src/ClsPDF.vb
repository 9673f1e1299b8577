' Builds the list of document links shown for a client by combining a PDFLink query, an
' OpenspaceLog query, the client's services and the files on disk. GetPDFLinks first widens the
' PDFLink filter with whichever of the client's GUIDs are set, then loads both tables. For each
' PDFLink row it fills a ClsPDFItems with the row's columns, a service name, a send status and the
' file's associated icon. Failures inside the Try are passed to clsExceptionHandler and flagged
' through the ByRef pErrored rather than thrown; the two lookups that run before the Try are not
' covered.
#Region "Imports"
Imports System.drawing
Imports System.ComponentModel
Imports System.Runtime.InteropServices
#End Region ' Imports

#Region "Class ClsPDF"
Public Class ClsPDF

#Region "Members"
    ''' <summary>
    ''' Debug flag: False after the parameterless constructor, otherwise whatever the Boolean
    ''' constructor or the property assigns.
    ''' </summary>
    Private _PMDebug As Boolean
    Private _iMGlist As ImageList

#End Region

#Region "Public Properties"

    Public Property PMDebug() As Boolean
        Get
            Return _PMDebug
        End Get
        Set(ByVal value As Boolean)
            _PMDebug = value
        End Set
    End Property

    Public Property iMGlist() As ImageList
        Get
            Return _iMGlist
        End Get
        Set(ByVal Value As ImageList)
            _iMGlist = Value
        End Set
    End Property
#End Region

#Region "Constructor"

    Public Sub New()
        PMDebug = False
    End Sub

    Public Sub New(ByVal bFlag As Boolean)
        PMDebug = bFlag
    End Sub

#End Region

#Region "Data Retriveal Methods"

    ''' <summary>
    ''' Returns an empty list when lClientRefno is zero or negative or when no PDFLink row matches.
    ''' pErrored is only ever set to True, never reset, so it reads False afterwards only if the
    ''' caller passed False and nothing failed.
    ''' </summary>
    Public Function GetPDFLinks(ByVal lClientRefno As Long, ByRef pErrored As Boolean) As List(Of ClsPDFItems)
        GetPDFLinks = New List(Of ClsPDFItems)

        Dim lSQLQuery As String
        Dim lRecCount As Long
        Dim lThisService As clsService
        Dim lThisPDF As ClsPDFItems
        Dim lClientGuids As clsOTHERGUIDs
        Dim lclientstorebll As New ClientStoreBLL

        ' A zero or negative reference number skips every query and the empty list is returned.
        If lClientRefno > 0 Then
            lClientGuids = lclientstorebll.getClientGUIDValues(lClientRefno, False)
            ' Rows match on ClientNo or on any of the GUID columns appended below, so rows linked
            ' to the client only through one of its GUIDs are included as well.
            lSQLQuery = "SELECT [PDFLink].* FROM [PDFLink] WHERE [PDFLink].[ClientNo] = " & lClientRefno
            If Not lClientGuids Is Nothing Then
                With lClientGuids
                    ' A GUID is appended only when it is non-empty and not "N/A". Embedded single
                    ' quotes are doubled so the value stays inside its SQL string literal; for
                    ' example, a'b becomes 'a''b'.
                    If Not String.IsNullOrEmpty(.TAX) AndAlso .TAX <> "N/A" Then
                        lSQLQuery &= String.Format(" OR [GUIDTAX] = '{0}'", .TAX.Replace("'", "''"))
                    End If
                    If Not String.IsNullOrEmpty(.P11D) AndAlso .P11D <> "N/A" Then
                        lSQLQuery &= String.Format(" OR [GUIDP11D] = '{0}'", .P11D.Replace("'", "''"))
                    End If
                    If Not String.IsNullOrEmpty(.CT) AndAlso .CT <> "N/A" Then
                        lSQLQuery &= String.Format(" OR [GUIDCT] = '{0}'", .CT.Replace("'", "''"))
                    End If
                    If Not String.IsNullOrEmpty(.AP) AndAlso .AP <> "N/A" Then
                        lSQLQuery &= String.Format(" OR [GUIDAP] = '{0}'", .AP.Replace("'", "''"))
                    End If

                    If Not String.IsNullOrEmpty(.Pay) AndAlso .Pay <> "N/A" Then
                        lSQLQuery &= String.Format(" OR [GUIDPay] = '{0}'", .Pay.Replace("'", "''"))
                    End If

                    If Not String.IsNullOrEmpty(.Trusts) AndAlso .Trusts <> "N/A" Then
                        lSQLQuery &= String.Format(" OR [GUIDTrusts] = '{0}'", .Trusts.Replace("'", "''"))
                    End If
                    If Not String.IsNullOrEmpty(.AccountsPlus) AndAlso .AccountsPlus <> "N/A" Then
                        lSQLQuery &= String.Format(" OR [GUIDAccountsPlus] = '{0}'", .AccountsPlus.Replace("'", "''"))
                    End If
                End With
            End If
            ' Runs outside the Try, so an exception here reaches the caller instead of setting
            ' pErrored.
            Dim lServices As List(Of clsService) = clsServiceManager.GetServicesForClient(lClientRefno)


            Try

                Dim lDT As DataTable = DAC_DAL.Dac.ExecDataTable(lSQLQuery)
                lRecCount = lDT.Rows.Count
                ' Selects OpenspaceLog rows for the client's company GUID, sorted by RefNo
                ' descending; the match used below is always rowarray(0).
                lSQLQuery = "SELECT OpenspaceLog.FullPath, OpenspaceLog.DateCreated as OSDate ,OpenspaceLog.Refno FROM CLIENTSTORE INNER JOIN OpenspaceLog ON CLIENTSTORE.ClientCompanyGUID = OpenspaceLog.BRAROZOClientCompanyGUID where CLIENTSTORE.Refno = " & lClientRefno & " ORDER BY OpenspaceLog.RefNo DESC"
                Dim OpenspaceLogDT As DataTable = DAC_DAL.Dac.ExecDataTable(lSQLQuery)

                ' By this point the OpenspaceLog query has already run, even when there are no
                ' PDFLink rows to process.
                If lRecCount = 0 Then
                    Exit Function
                Else

                    ' Capacity is preset to the row count because exactly one item is added per
                    ' row.
                    GetPDFLinks.Capacity = lRecCount
                    For Each lrow In lDT.Rows
                        lThisPDF = New ClsPDFItems

                        ' Missing values fall back to 0, "" or False. The password is the
                        ' exception: it falls back to Nothing rather than an empty string.
                        lThisPDF.Refno = NzLong(lrow("Refno"), 0)
                        lThisPDF.ClientNo = lrow("ClientNo")
                        lThisPDF.Description = NzString(lrow("Description"), "")
                        lThisPDF.AssignedTo = NzString(lrow("AssignedTo"), "")
                        lThisPDF.Path = NzString(lrow("Path"), "")
                        lThisPDF.DateAdded = NzString(lrow("DateAdded"), "")
                        lThisPDF.Misc = NzBoolean(lrow("Misc"), False)
                        lThisPDF.ServiceRefno = NzLong(lrow("ServiceRefno"), 0)
                        lThisPDF.DocFilePassword = NzString(lrow("docfile_password"), Nothing)
                        lThisPDF.TransactionID = NzString(lrow("transaction_id"), "")
                        ' The service name comes from the client's service whose RefNo equals the
                        ' row's ServiceRefno. With no services or no match, it is "Other".
                        If Not lServices Is Nothing AndAlso lServices.Count > 0 Then
                            lThisService = lServices.Find(Function(xSe) xSe.RefNo = lThisPDF.ServiceRefno)
                            If Not lThisService Is Nothing Then
                                lThisPDF.ServiceName = lThisService.Name
                            Else
                                lThisPDF.ServiceName = "Other"
                            End If
                        Else
                            lThisPDF.ServiceName = "Other"
                        End If
                        ' Quotes in the path are doubled for the DataTable filter expression, so a
                        ' path such as C:\a'b.pdf still matches its log row.
                        Dim rowarray() As DataRow = OpenspaceLogDT.Select("FullPath = '" & lrow("Path").ToString.Replace("'", "''") & "'")
                        ' If a matching log row has a date, DateSentOS is that date as dd/MM/yyyy.
                        ' Otherwise it is "SEND" when the file exists on disk and "Unavailable"
                        ' when it does not, whether or not a log row was found.
                        If rowarray.Count > 0 Then
                            Dim lDateValue As Date? = NzDate(rowarray(0)("OSDate"), Date.MinValue)
                            ' NzDate yields Date.MinValue here when the log date is missing, and
                            ' that case is handled the same way as having no log row.
                            If lDateValue = Date.MinValue Then
                                If Not String.IsNullOrEmpty(lThisPDF.Path) AndAlso IO.File.Exists(lThisPDF.Path) Then
                                    lThisPDF.DateSentOS = "SEND"
                                Else
                                    lThisPDF.DateSentOS = "Unavailable"
                                End If
                            Else
                                lThisPDF.DateSentOS = Format(rowarray(0)("OSDate"), "dd/MM/yyyy")
                            End If
                        ElseIf Not String.IsNullOrEmpty(lThisPDF.Path) AndAlso IO.File.Exists(lThisPDF.Path) Then
                            lThisPDF.DateSentOS = "SEND"
                        Else
                            lThisPDF.DateSentOS = "Unavailable"
                        End If
                        ' If getting the icon fails, pErrored is flagged but the item is still
                        ' added, just without an icon.
                        Try
                            If IO.File.Exists(lThisPDF.Path) Then
                                lThisPDF.iIcon = GetIconFromFilepath(lThisPDF.Path).ToBitmap
                            End If
                        Catch Ex As Exception
                            pErrored = True
                            clsExceptionHandler.HandleException(Ex, "ClsPDF.GetPDFLinks:Retieving Icon")
                        End Try

                        GetPDFLinks.Add(lThisPDF)
                    Next


                End If
            Catch ex As Exception
                ' Items added before the failure stay in the returned list, so a partial list can
                ' come back with pErrored True.
                pErrored = True
                clsExceptionHandler.HandleException(ex, "ClsPDF.GetPDFLinks")

            End Try


        End If
    End Function

    ''' <summary>
    ''' The icon of the program the file's type is associated with (throws when the file is missing).
    ''' </summary>
    Public Function GetIconFromFilepath(ByVal pFilePath As String, Optional pIndex As Integer = 0) As Icon
        Return Icon.ExtractAssociatedIcon(pFilePath)
    End Function


#End Region


End Class
#End Region ' Class ClsPDF
