' Checks statement-of-capital entries before filing and collects the problems in a shared error
' list. Validate walks each capital entry, checks its totals, and then passes the entry's share
' rows to Validate_StatementOfCapitalShares. Both methods return True when they find an error, not
' when the input is valid. Null arrays and null entries are skipped without any message. When
' anything fails, one END_OF_BLOCK entry closes the block of messages.
Namespace CHFilerClasses
    Public Class StatementOfCapitalValidation

        ''' <summary>
        ''' The constructor sets this array, and Validate only reads it.
        ''' </summary>
        Public Property StatementOfCapital() As CHFilerClasses.StatementOfCapitalTypeCapital()


        Public Sub New(ByVal StatementOfCapitalIn() As CHFilerClasses.StatementOfCapitalTypeCapital)
            Me.StatementOfCapital = StatementOfCapitalIn
        End Sub

        ''' <summary>
        ''' Returns True on failure. Some checks add their own message, and others are done by
        ''' AR_General and PersonValidation helpers that receive the same list. All problems are
        ''' collected rather than stopping at the first one.
        ''' </summary>
        Public Function Validate(ByRef ErrListInOut As List(Of CompanySecretary_APP.General.CompSec_Errors)) As Boolean

            Dim error_found As Boolean = False
            Dim index As Integer = 0
            Dim err_string As String

            ' A missing statement returns False and adds nothing, not even the block terminator.
            If Me.StatementOfCapital Is Nothing Then
                ' no statement of capital - no error ?
                Return error_found
            End If

            For Each StatementOfCapital As CHFilerClasses.StatementOfCapitalTypeCapital In Me.StatementOfCapital

                If Not StatementOfCapital Is Nothing Then
                    Dim wStatementOfCapital As CHFilerClasses.StatementOfCapitalTypeCapital = StatementOfCapital

                    ' A True result from this helper means the issued-share count failed its
                    ' check, and it is kept in numberHeldError so it can be folded into
                    ' error_found.
                    Dim numberHeldError As Boolean = AR_General.Validate_NumberHeldValue(ErrListInOut, wStatementOfCapital.TotalNumberOfIssuedShares, "Total Number of issued Shares")
                    If numberHeldError = True Then
                        error_found = True
                    End If

                    ' Zero is accepted and only values below zero fail, so -0.01 adds this message
                    ' while 0 does not.
                    If wStatementOfCapital.TotalAggregateNominalValue < 0 Then
                        error_found = True
                        ErrListInOut.Add(New CompanySecretary_APP.General.CompSec_Errors() With {.ErrMessage = "Statement Of Capital-Total: Total Aggregate Nominal Value cannot be negative"})
                    End If
                    If numberHeldError = True Then
                        error_found = True
                    End If

                    ' The check runs on the value's ToString text with an 18 total-digit limit, so
                    ' the text follows the current culture's number format. A negative total gets
                    ' both this check and the message above.
                    If AR_General.TestNumberOfDigits(ErrListInOut, wStatementOfCapital.TotalAggregateNominalValue.ToString, 18, "TOTAL_DIGITS", "Statement Of Capital-Total Aggregate Nominal Value") = True Then
                        error_found = True
                    End If

                    ' Errors in the share rows only set error_found here. Their messages are
                    ' closed by the single END_OF_BLOCK added after the loop.
                    If Not wStatementOfCapital.Shares Is Nothing Then
                        If Validate_StatementOfCapitalShares(ErrListInOut, wStatementOfCapital.Shares) = True Then
                            error_found = True
                        End If
                    End If
                End If
                index += 1
            Next

            ' One terminator is added per call, however many entries failed. Its text comes from
            ' Get_ErrorBlock with the block name and General_SelectedClient.ClientName, which is
            ' read only on this failure path.
            If error_found = True Then
                err_string = CompanySecretary_APP.General.ErrorMessage.Get_ErrorBlock("Statement Of Capital", General_SelectedClient.ClientName)
                ErrListInOut.Add(New General.CompSec_Errors() With {.ErrNo = "END_OF_BLOCK", .ErrMessage = err_string})
            End If

            Return error_found

        End Function

        ''' <summary>
        ''' Checks each share row and returns True if any check failed. It adds no END_OF_BLOCK of
        ''' its own, so a caller that uses it directly gets the messages without a closing entry.
        ''' </summary>
        Public Function Validate_StatementOfCapitalShares(ByRef ErrListInOut As List(Of CompanySecretary_APP.General.CompSec_Errors), ByVal oStatementOfCapitalSharesIn() As CHFilerClasses.StatementOfCapitalTypeCapitalShares) As Boolean

            Dim error_found As Boolean = False
            Dim index As Integer = 0

            If oStatementOfCapitalSharesIn Is Nothing Then
                ' no array - no error ?
                Return error_found
            End If

            For Each oStatementOfCapitalShares As CHFilerClasses.StatementOfCapitalTypeCapitalShares In oStatementOfCapitalSharesIn

                If Not oStatementOfCapitalShares Is Nothing Then
                    Dim wStatementOfCapitalShares As CHFilerClasses.StatementOfCapitalTypeCapitalShares = oStatementOfCapitalShares

                    ' Uses the same sign rule as the capital total: zero passes and any negative
                    ' value fails.
                    If wStatementOfCapitalShares.AggregateNominalValue < 0 Then
                        error_found = True
                        ErrListInOut.Add(New General.CompSec_Errors() With {.ErrMessage = "Statement Of CapitalShares: Aggregate Nominal Value cannot be negative"})
                    End If

                    ' Share rows allow 19 total digits, against 18 for the capital total.
                    If AR_General.TestNumberOfDigits(ErrListInOut, wStatementOfCapitalShares.AggregateNominalValue.ToString, 19, "TOTAL_DIGITS", "Statement Of CapitalShares:- Aggregate Nominal Value") = True Then
                        error_found = True
                    End If
                    'would not have validated earlier if negative
                    If AR_General.TestNumberOfDigits(ErrListInOut, wStatementOfCapitalShares.AggregateNominalValue.ToString, 6, "FRACTION_DIGITS", "Statement Of CapitalShares:- Aggregate Nominal Value") = True Then
                        error_found = True
                    End If

                    ' NumShares goes to the helper as it is, without a ToString call, under an 11
                    ' total-digit limit.
                    If AR_General.TestNumberOfDigits(ErrListInOut, wStatementOfCapitalShares.NumShares, 11, "TOTAL_DIGITS", "Statement Of CapitalShares:- Number of Shares") = True Then
                        error_found = True
                    End If

                    ' A Nothing PrescribedParticulars is reported as too short.
                    ' The allowed length is 1 to 4000 characters.
                    If wStatementOfCapitalShares.PrescribedParticulars Is Nothing OrElse wStatementOfCapitalShares.PrescribedParticulars.Length < 1 Then
                        error_found = True
                        ErrListInOut.Add(New General.CompSec_Errors() With {.ErrMessage = "Statement Of CapitalShares:  Prescribed Particulars must be at least 1 character in length"})
                    End If
                    If wStatementOfCapitalShares.PrescribedParticulars IsNot Nothing AndAlso wStatementOfCapitalShares.PrescribedParticulars.Length > 4000 Then
                        error_found = True
                        ErrListInOut.Add(New General.CompSec_Errors() With {.ErrMessage = "Statement Of CapitalShares:  Prescribed Particulars must not be greater than 4000 characters in length"})
                    End If

                    ' The share class name reuses PersonValidation.LegalForm with this label as
                    ' its prefix. A True result marks the row as failed.
                    If CHFilerClasses.PersonValidation.LegalForm(ErrListInOut, "Statement Of CapitalShares: Name of Share Class ", wStatementOfCapitalShares.ShareClass) = True Then
                        error_found = True
                    End If
                End If
                index += 1
            Next

            Return error_found

        End Function

    End Class

End Namespace
