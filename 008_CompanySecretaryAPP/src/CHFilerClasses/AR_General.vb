Namespace CHFilerClasses
    Public Class AR_General

        ''' <summary>
        ''' Returns True and adds error 999 when the count is over MaxIn. For a Mode_In other than
        ''' the two handled here, it returns False and adds no error. Example: "12.345" under
        ''' FRACTION_DIGITS with MaxIn 2 counts 3 and fails.
        ''' </summary>
        Public Shared Function TestNumberOfDigits(ByRef ErrListInOut As List(Of CompanySecretary_APP.General.CompSec_Errors), _
                                           ByVal ValueIn As String, _
                                           ByVal MaxIn As Integer, _
                                           ByVal Mode_In As String, _
                                           ByVal Desc_In As String) As Boolean

            'Description: Given a initial string of numbers,
            '             this function will take count the number of
            '             digits. It will evaluate, depending on the 
            '             Mode, how many digits there are after the 
            '             decimal mark, or in total.
            '             The number of digits is given by MaxIn. So, if
            '             there are more digits than Max, then the function
            '             returns True


            Dim bolReturn As Boolean = False
            Dim CountInt As Integer = 0
            Dim decnumber As String = ValueIn.ToString
            ' Only "." is taken as the decimal mark. With a comma the FRACTION_DIGITS count is 0.
            Dim position As Integer = decnumber.IndexOf(".")

            Select Case Mode_In

                Case "FRACTION_DIGITS"

                    If position = -1 Then
                        '-1 means it failed to find a decimal point
                        CountInt = 0
                    Else
                        'It found a decimal point.  So, lets count how many decimal places we have
                        CountInt = decnumber.Substring(position + 1).Length
                    End If

                    If CountInt > MaxIn Then
                        bolReturn = True
                        Dim ListItem As String = "Maximum decimal digits allowed for " _
                        & Desc_In & ": " & ValueIn & "  is  " & MaxIn.ToString & ", not " & CountInt.ToString

                        ErrListInOut.Add(New CompanySecretary_APP.General.CompSec_Errors() With {.ErrNo = "999", .ErrMessage = ListItem})
                    End If

                Case "TOTAL_DIGITS"
                    ' Only the point and minus sign are removed before counting. Example:
                    ' "-12.345" becomes "12345", which counts 5. The error message shows this
                    ' stripped value.
                    ValueIn = ValueIn.Replace(".", "")
                    ValueIn = ValueIn.Replace("-", "")
                    CountInt = ValueIn.Length

                    If CountInt > MaxIn Then
                        bolReturn = True
                        Dim ListItem As String = "Maximum total digits allowed for " _
                        & Desc_In & ": " & ValueIn & "  is  " & MaxIn.ToString & ", not " & CountInt.ToString

                        ErrListInOut.Add(New CompanySecretary_APP.General.CompSec_Errors() With {.ErrNo = "999", .ErrMessage = ListItem})
                    End If
            End Select

            Return bolReturn

        End Function


        ''' <summary>
        ''' Returns True and adds error 999 unless the text parses as an Int32 of zero or more. Zero
        ''' passes. "1.5", empty text and values beyond the Int32 range fail.
        ''' </summary>
        Public Shared Function Validate_NumberHeldValue(ByRef ErrListInOut As List(Of CompanySecretary_APP.General.CompSec_Errors), _
                                             ByVal NumberHeld_In As String, _
                                             ByVal DescIn As String) As Boolean


            Dim bolReturn As Boolean = False
            Dim IsValueNegative As Boolean = False
            IsValueNegative = True
            Dim intNumberHeld As Integer = 0
            ' AndAlso makes CInt run only after TryParse has succeeded.
            If Integer.TryParse(NumberHeld_In, intNumberHeld) AndAlso CInt(NumberHeld_In) > -1 Then

                IsValueNegative = False

            End If
            If IsValueNegative = True Then
                bolReturn = True
                Dim ListItem As String = DescIn & " must be a positive whole number, not: " _
                & NumberHeld_In

                ErrListInOut.Add(New CompanySecretary_APP.General.CompSec_Errors() With {.ErrNo = "999", .ErrMessage = ListItem})
            End If

            Return bolReturn
        End Function


    End Class
End Namespace
