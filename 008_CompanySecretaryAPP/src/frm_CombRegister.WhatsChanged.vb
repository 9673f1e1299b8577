Imports CompanySecretary_APP.General

Partial Public Class frm_CombRegister
    Inherits System.Windows.Forms.Form

#Region "Properties"

    ''' <summary>
    ''' Returns True as soon as any one of the four listed columns appears in ColumnChangesIn. An
    ''' empty list returns False.
    ''' </summary>
    Private Function Client_CompanyFieldsChanges(ByVal ColumnChangesIn As List(Of General.ColumnChanges)) As Boolean
        'Return True if ANY of the values with change in "ColumnChangesIn" are equal to
        'Entity Name                Column Name in AA05
        '---------------------------------------------------
        'Client                     CAC
        'ClientCompanyFields        DateOfIncorporation
        '                           PAYE_Ref
        '                           DateDissolved
        'Else return False

        If ColumnChangesIn.Find(Function(ColumnChanges) ColumnChanges.ColumName = "CAC") IsNot Nothing Then
            'The Columnname exists in ColumnChangesIn therefore has to be True

            Return True

        ElseIf ColumnChangesIn.Find(Function(ColumnChanges) ColumnChanges.ColumName = "DateOfIncorporation") IsNot Nothing Then
            'The Columnname exists in ColumnChangesIn therefore has to be True

            Return True

        ElseIf ColumnChangesIn.Find(Function(ColumnChanges) ColumnChanges.ColumName = "PAYE_Ref") IsNot Nothing Then
            'The Columnname exists in ColumnChangesIn therefore has to be True

            Return True

        ElseIf ColumnChangesIn.Find(Function(ColumnChanges) ColumnChanges.ColumName = "DateDissolved") IsNot Nothing Then
            'The Columnname exists in ColumnChangesIn therefore has to be True

            Return True

        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Only a change to RegisteredNo counts. An empty list returns False.
    ''' </summary>
    Private Function REGDATAChanges(ByVal ColumnChangesIn As List(Of General.ColumnChanges)) As Boolean
        'Return True if ANY of the values with change in "ColumnChangesIn" are equal to
        'Entity Name                Column Name in AA05
        '---------------------------------------------------
        'REGDATA                    RegisteredNo

        'Else return False

        If ColumnChangesIn.Find(Function(ColumnChanges) ColumnChanges.ColumName = "RegisteredNo") IsNot Nothing Then
            'The Columnname exists in ColumnChangesIn therefore has to be True

            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Fills ChangedEntities with one flag per filing key and returns True if any flag is set.
    ''' NM01_ResolutionDate is only written on the new-client name-change path and otherwise keeps
    ''' the caller's value.
    ''' </summary>
    Private Function WhatsChanged(ByRef ChangedEntities As Dictionary(Of String, Boolean), ByVal ColumnChangesIn As List(Of General.ColumnChanges), Optional ByRef NM01_ResolutionDate As String = "", Optional bFile As Boolean = True, Optional ByVal isavecm As Integer = 0) As Boolean
        'Return True if ANY of the values with change in "ColumnChangesIn" are one of the following combination
        '-----------------------------------------------------------------
        '| Task_Description    |   Entity Name   |       ColumnNames       |
        '-----------------------------------------------------------------
        '| Active Directors    |    AD05         | DirectorAddressStatus   |
        '                      |                 | AddressLine1            | 
        '                      |                 | AddressLine2            | 
        '                      |                 | AddressLine3            | 
        '                      |                 | AddressLine4            | 
        '                      |                 | AddressLine5            | 
        '                      |                 | Postcode                | 
        '------------------------------------------------------
        '| Account Ref. Date   |                 | COMMENTS                |
        '------------------------------------------------------
        '| Company change      |  
        '------------------------------------------------------
        '| Company statement   | PSC Register    | PSCRegister             |
        '----------------------------------------------------------------------

        'We need the following as a backup
        Dim bChanged As Boolean = True
        Dim bUnchanged As Boolean = False
        Dim bCompanyStatement As Boolean = False

#Region "change of <company statement option>"


        'We have been calling PSCRegisterHasChangedDB - no more required
        'Returns True first time this method is called and thereafter If the PSC Register Changes
        'ONLY for the first time this method is called WHEN the Company has a Record in CH07

        If ModGlobal.PMDebugPSC062017 Then

            bCompanyStatement = General_ChangesFactory.CompanyPSCRegisterHasChanged(General_SelectedClient.RefNo, False, cbo_CompanyStatement.SelectedValue)

        Else

            bCompanyStatement = General_ChangesFactory.CompanyPSCRegisterHasChanged(General_SelectedClient.RefNo, Not General_SelectedClient.PSCRegisterAtCH, cbo_CompanyStatement.SelectedValue)

        End If


#End Region

#Region "Accounts Reference Date"

        Dim bAccRefDateChanged As Boolean

        If cb_AccountsReferenceDateChange.Checked Then
            bAccRefDateChanged = True
        Else
            bAccRefDateChanged = False
        End If

#End Region

#Region "Responsible Officer"
        Dim bAD01Changes As Boolean

        Dim bAddressChanged As Boolean

        'AD05 should not be used anymore. 

        'Imp:
        'The task of "Change of Address" is based other entities

        'The following is a list of tasks affected by the risk or current 
        'address of the company
        '-------------------------------------------------------------
        '| Task_Description    |   Entity Name   |   Column Name   |
        '_____________________________________________________________
        '| Active Directors    |    AD05         | AddressLine1    | 
        '                      |                 | AddressLine2    | 
        '                      |                 | AddressLine3    | 
        '                      |                 | AddressLine4    | 
        '                      |                 | AddressLine5    | 
        '                      |                 | Postcode        | 
        '_____________________________________________________________


        'AD01Changes(ColumnChangesIn array is populated with the details of change of 
        'Responsible officer and changes to current address and risk address)
        bAD01Changes = AD01Changes(ColumnChangesIn)


        If cb_RegOfficeAddressChange.Checked Then
            bAddressChanged = True
        Else
            bAddressChanged = False
        End If

#End Region

#Region "Change of Company name"


        Dim bCompanyNameChanged As Boolean = False
        Dim bCompanyNameChanged_SAMEDAY As Boolean = False
        Dim bCompanyNameChanged_NM04 As Boolean = False
        Dim bCompanyNameChanged_NM04_SAMEDAY As Boolean = False
        Dim NameUnchanged As Boolean = False
        Dim bNM01Changes As Boolean


        'NM01Changes(ColumnChangesIn 
        'array is populated with the details of company name 
        'changes)
        bNM01Changes = NM01Changes(ColumnChangesIn)

        If cb_CompanyNameChange.Checked Then
            bCompanyNameChanged = True
        Else
            bCompanyNameChanged = False
        End If

        If MyMode = Modes.NEW_MANUAL_CLIENT Then

            If bCompanyNameChanged AndAlso cb_CompanyNameChange.Checked Then
                ' We open the options form
                Dim f As frm_NameChangeOptions = My.Forms.frm_NameChangeOptions
                f.Is_LLP = Is_LLP
                ' With bFile False the dialog is not shown, but ResolutionDate, DoContinue and the
                ' selection are still read from the form instance without any user input.
                If Not bFile Then
                Else
                    f.ShowDialog()
                End If
                NM01_ResolutionDate = f.ResolutionDate
                If f.DoContinue Then
                    Select Case f.NM04_Selected
                        Case 0
                            'they clicked on NM01
                            If f.cb_SameDay.Checked Then
                                bCompanyNameChanged_SAMEDAY = True
                            Else
                                bCompanyNameChanged = True ' Comp Name Change
                            End If
                        ' bChanged is always True here, so this case compares NM04_Selected with
                        ' True.
                        Case Is = bChanged
                            'they clicked on NM04
                            If f.cb_SameDay.Checked Then
                                bCompanyNameChanged_NM04_SAMEDAY = True
                            Else
                                bCompanyNameChanged_NM04 = True
                            End If
                            ' The NM04 path clears the NM01 flag, so the same change is never
                            ' reported as both NM01 and NM04.
                            bCompanyNameChanged = False
                    End Select
                Else
                    ' Cancelling the options dialog is reported through NM01_Cancelled, and it
                    ' still makes the function return True.
                    NameUnchanged = True
                End If
                ' My.Forms builds a new instance once the default one is disposed, so options
                ' chosen in this run do not carry into the next call.
                f.Dispose()
                f = Nothing
            End If
        End If

#End Region

        Dim bStoreAddress As Boolean = False
        Dim bClientCMChanges As Boolean = False
        Dim bCompanyFields As Boolean = False


        Select Case isavecm
            Case 0
                bClientCMChanges = CheckForCMChanges()
                bStoreAddress = Client_StoreChanges(ColumnChangesIn)
                bCompanyFields = Client_CompanyFieldsChanges(ColumnChangesIn)
            Case 1
                bClientCMChanges = False
                bStoreAddress = Client_StoreChanges(ColumnChangesIn)
                bCompanyFields = Client_CompanyFieldsChanges(ColumnChangesIn)
            Case 2
                bClientCMChanges = True
        End Select

        ' A ticked registered-office box also marks the company fields as changed, even when no
        ' listed column changed.
        If Not bCompanyFields Then
            If cb_RegOfficeAddressChange.Checked Then
                bCompanyFields = True
            Else
                bCompanyFields = False
            End If
        End If

        Dim bContactInfo As Boolean = False
        If cb_RegOfficeAddressChange.Checked Then
            bContactInfo = True
        Else
            bContactInfo = False
        End If

        Dim bREGDATAChanged As Boolean = False
        bREGDATAChanged = REGDATAChanges(ColumnChangesIn)

        ' Dictionary.Add throws if a key already exists, so ChangedEntities must not already hold
        ' any of these keys. Passing the same dictionary twice fails here.
        ChangedEntities.Add("NM04", bCompanyNameChanged_NM04) 'True if CompanyName changed after the last filing
        ChangedEntities.Add("NM01", bCompanyNameChanged) 'True if CompanyName changed after the last filing
        ChangedEntities.Add("NM01_Cancelled", NameUnchanged) 'True if CompanyName Wasn't changed after the last filing
        ChangedEntities.Add("NM04_SAME_DAY_SERVICE", bCompanyNameChanged_NM04_SAMEDAY)
        ChangedEntities.Add("NM01_SAME_DAY_SERVICE", bCompanyNameChanged_SAMEDAY)

        ChangedEntities.Add("CLIENTSTORE", bStoreAddress)
        ChangedEntities.Add("REGDATA", bREGDATAChanged)
        ChangedEntities.Add("CLIENTCOMPANYFIELDS", bCompanyFields)


        'if a Responsible officer was added or Address changed
        ChangedEntities.Add("AD01", bAddressChanged)

        '================================
        ChangedEntities.Add("AA01", bAccRefDateChanged)

        ChangedEntities.Add("CONTACT", bContactInfo)
        '================================
        ChangedEntities.Add("UnfiledClient", bNM01Changes)


        ChangedEntities.Add("UnfiledContact", bAD01Changes)


        ChangedEntities.Add("CMCHANGES", bClientCMChanges)

        ChangedEntities.Add("PSCRegister", bCompanyStatement)


        '================================
        If bCompanyNameChanged = True Or NameUnchanged = True Or bCompanyNameChanged_NM04 = True Or bAccRefDateChanged = True Or bAddressChanged = True Or bREGDATAChanged = True Or bCompanyNameChanged_NM04_SAMEDAY = True Or bCompanyNameChanged_SAMEDAY = True Or bStoreAddress = True Or bAD01Changes = True Or bNM01Changes = True Or bCompanyFields = True Or bClientCMChanges = True Or bCompanyStatement Then
            WhatsChanged = bChanged
        Else
            WhatsChanged = bUnchanged
        End If


    End Function

#End Region

End Class
