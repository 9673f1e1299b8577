' Validates the shareholdings of an annual return: each holding, its joint shareholders and its
' share transfers. Validate walks the holdings, checks the number held and the share class, then
' calls Validate_Shareholders and Validate_Transfers. Validate_Shareholders calls
' Validate_ShareholderName, which returns the parsed names through ByRef parameters so they can
' label the address messages. Each failed rule adds a message to the caller's list, and True means
' errors were found.
Imports CompanySecretary_APP.General
Imports ClientManager_BLL.AR_LoadData


Namespace CHFilerClasses
Public Class ShareholdingsValidation
    Public Property Shareholdings() As AnnualReturnShareholdings()
        

    Sub New(ByVal ShareholdingsIn As AnnualReturnShareholdings())
        Me.Shareholdings = ShareholdingsIn
    End Sub
    ''' <summary>
    ''' Returns False when the array is Nothing. Nothing entries are skipped.
    ''' </summary>
    Function Validate(ByRef ErrListInOut As List(Of CompSec_Errors)) As Boolean
        Dim Err As Boolean = False
        Dim ShareholderNo As Integer = 0
        ' Validation 
        If Shareholdings Is Nothing Then
            Return Err
        End If

        For Each Person_ In Shareholdings
            If Person_ IsNot Nothing Then
                With Person_
                    ' The 5000 limit is tested on the first non-Nothing holding. If it is
                    ' exceeded, the method returns at once, so no holding is validated and there
                    ' is only one message. For example, 5001 holdings give a single error that
                    ' quotes 5001 and the selected client's name.
                    If Shareholdings.Count > 5000 Then
                        Dim T As String = "Maximum Shareholdings per Client allowed by Companies House is 5000, you have " + _
                                                    Shareholdings.Count.ToString + "  for Client: " + General_SelectedClient.ClientName
                        ErrListInOut.Add(New CompSec_Errors With {.ErrNo = "999", .ErrMessage = T})
                        Err = True
                        Return Err
                    End If

                    If AR_General.Validate_NumberHeldValue(ErrListInOut, .NumberHeld, "Number of shares held") = True Then
                        Err = True
                    End If

                    ' The share class name is checked with the same rule used for a legal form,
                    ' under the label "Name of Share Class".
                    If PersonValidation.LegalForm(ErrListInOut, "Name of Share Class", .ShareClass) = True Then
                        Err = True
                    End If

                    ' More than 10 joint shareholders in one holding gives a single count error.
                    ' In that case the individual shareholders are not validated, but transfers
                    ' still are.
                    If .Shareholders IsNot Nothing AndAlso .Shareholders.Count > 10 Then
                        Dim T As String = "Maximum joint shareholders per share class allowed by Companies House is 10, you have " + _
                                                    .Shareholders.Count.ToString + "  for Shareclass: " + .ShareClass.ToString
                        ErrListInOut.Add(New CompSec_Errors With {.ErrNo = "999", .ErrMessage = T})
                        Err = True
                    Else
                        If Validate_Shareholders(ErrListInOut, .Shareholders) = True Then
                            Err = True
                        End If
                    End If
                    If Validate_Transfers(ErrListInOut, .Transfers) = True Then
                        Err = True
                    End If
                End With
            End If

            ShareholderNo += 1
        Next

        Return Err
    End Function

    ''' <summary>
    ''' Returns False when the array is Nothing and skips Nothing entries. MainName and Forename
    ''' start empty for each shareholder, so the address label only uses names that
    ''' Validate_ShareholderName filled in.
    ''' </summary>
    Function Validate_Shareholders(ByRef ErrListInOut As List(Of CompSec_Errors), _
                                   ByVal oShareHoldersIn() As AnnualReturnShareholdingsShareholders) As Boolean
        Dim Err As Boolean = False
        'Validation 
        If oShareHoldersIn Is Nothing Then
            Return Err
        End If

        For Each Person_ In oShareHoldersIn
            If Person_ Is Nothing Then Continue For
            Dim MainName As String = ""
            Dim Forename As String = ""
            With Person_
                If Validate_ShareholderName(ErrListInOut, .Name, MainName, Forename) = True Then
                    Err = True
                End If
                If Not .Address Is Nothing Then
                    If PersonValidation.AddressBaseType(ErrListInOut, .Address, "Shareholder's Address for:" + _
                                               Forename + " " + MainName + ControlChars.NewLine) = True Then
                        Err = True
                    End If
                End If
            End With

        Next
        Return Err
    End Function

    ''' <summary>
    ''' The number of name elements decides how the name is read. With 2 elements, Items(0) is a
    ''' single main name checked as an amalgamated name. With 3 elements, Items(0) is the surname
    ''' and Items(1) the forename. Any other count leaves both outputs as passed in and adds no name
    ''' error.
    ''' </summary>
    Function Validate_ShareholderName(ByRef ErrListInOut As List(Of CompSec_Errors), _
                                       ByVal Name_In As AnnualReturnShareholdingsShareholdersName, _
                                       ByRef MainName_Out As String, _
                                       ByRef Forename_Out As String) As Boolean

        Dim Err As Boolean = False
        Select Case Name_In.ItemsElementName.Length
            Case 2
                MainName_Out = Name_In.Items(0).ToString 'Main name
                Err = AmalgamatedName.Validate(ErrListInOut, " Shareholder Main Name ", MainName_Out)
                If Err Then
                    Exit Select
                End If

            Case 3
                MainName_Out = Name_In.Items(0).ToString 'Main Surname
                Err = ShareHolderSurname.Validate(ErrListInOut, " Shareholder Surname ", MainName_Out)
                Forename_Out = Name_In.Items(1).ToString 'Main Forename
                ' ORing with the earlier result keeps a surname failure even when the forename
                ' passes, and both checks always run.
                Err = ShareHolderForename.Validate(ErrListInOut, " Shareholder Forename ", Forename_Out) Or Err
        End Select

        ' This message is added without setting Err, so it does not change the value returned.
        If MainName_Out = NullErrorString Then
            ErrListInOut.Add(New CompSec_Errors With {.ErrMessage = " Shareholder Name Cannot be Empty "})
        End If

        Return Err
    End Function

    ''' <summary>
    ''' Returns False for a Nothing array and skips Nothing entries. Each transfer gets its date and
    ''' share count checked.
    ''' </summary>
    Function Validate_Transfers(ByRef ErrListInOut As List(Of CompSec_Errors), _
                                ByVal oTransfersIn() As AnnualReturnShareholdingsTransfers) As Boolean
        Dim Err As Boolean = False
        Dim TransfersNo As Integer = 0
        'Validation 
        If oTransfersIn Is Nothing Then
            Return Err
        End If

        For Each Person_ In oTransfersIn
            If Person_ IsNot Nothing Then
                With Person_


                    If AnyDate.Validate(ErrListInOut, "Transfers: Date Of Transfer", _
                                        .DateOfTransfer.ToShortDateString) = True Then
                        Err = True
                    End If


                    ' The literal is the default Date value, so an unset transfer date is reported
                    ' as missing here. That is in addition to whatever the AnyDate check reported
                    ' for its short-date string.
                    If .DateOfTransfer = #12:00:00 AM# Then
                        Err = True
                        ErrListInOut.Add(New CompSec_Errors With {.ErrMessage = "Transfers: Date Of Transfer is rerquired"})
                    End If


                    ' NumberSharesTransferred is a string, checked separately for being a whole
                    ' number and for being empty. Each failure adds its own message.
                    If Helpers.IsInteger(.NumberSharesTransferred) = False Then
                        Err = True
                        ErrListInOut.Add(New CompSec_Errors With {.ErrMessage = "Transfers: Number of Shares Transferred must be a whole number"})
                    End If

                    If String.IsNullOrEmpty(.NumberSharesTransferred) Then
                        Err = True
                        ErrListInOut.Add(New CompSec_Errors With {.ErrMessage = "Transfers: Number of Shares Transferred is rerquired"})
                    End If
                End With
            End If

            TransfersNo += 1
        Next
        Return Err
    End Function

End Class
End Namespace
