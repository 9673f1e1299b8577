' Flattens DataRows about PSCs and their companies into string-keyed dictionaries for the CHANGES
' tables, and checks whether an incoming PSC row differs from its last stored entry.
' PSCRowToDictionary copies a full row with null-safe defaults, and AddCompanyFields can then
' merge company header values into a dictionary. The two AddStatementsFields functions build a
' statement dictionary: they reuse the row's own Statement if it has one, and otherwise pick one
' from the row's Status code. For Status 57 they use the Status of the second row pPR instead.
' PSCHasChanged reads the last CHANGES entry through clsPSCChangeManager and reports a change flag
' and an import flag separately.
Imports ClientManager_BLL
Imports ClientManager_BLL.GlobalFunctions

Partial Public Class General_ChangesFactory

#Region "New Change Structure"
#Region "Data Translation"

  ''' <summary>
  ''' Returns False and leaves pDict untouched when pR is Nothing. Otherwise it replaces the
  ''' caller's pDict with a new dictionary, passing each column through an Nz helper with a default
  ''' of 0, empty string, Date.MinValue or False.
  ''' </summary>
  Private Function PSCRowToDictionary(pR As DataRow, ByRef pDict As Dictionary(Of String, Object)) As Boolean
    Dim bAns As Boolean = False
    If pR IsNot Nothing Then
      pDict = New Dictionary(Of String, Object)
      With pDict
        .Add("CompanyKey", NzLong(pR("CompanyKey"), 0))
        .Add("OfficerKey", NzLong(pR("OfficerKey"), 0))
        .Add("PersonKey", NzLong(pR("PersonKey"), 0))
        .Add("Name", NzString(pR("Name"), ""))
        .Add("Title", NzString(pR("Title"), ""))
        .Add("Forename", NzString(pR("Forename"), ""))
        .Add("Surname", NzString(pR("Surname"), ""))
        .Add("DateOfBirth", NzDate(pR("DateOfBirth"), Date.MinValue))
        .Add("Nationality", NzString(pR("Nationality"), ""))
        ' Some dictionary keys differ from their source columns, such as AddressType from
        ' OfficerAddressType, RegisteredNo from RegisteredNumber and ResignedFiled from
        ' DateResignedFiled.
        .Add("AddressType", NzString(pR("OfficerAddressType"), ""))
        .Add("SAddress1", NzString(pR("SAddress1"), ""))
        .Add("SAddress2", NzString(pR("SAddress2"), ""))
        .Add("SAddress3", NzString(pR("SAddress3"), ""))
        .Add("SAddress4", NzString(pR("SAddress4"), ""))
        .Add("SPostcode", NzString(pR("SPostcode"), ""))
        ' The marker "UNDEF" is stored as an empty string. Any other value, including an empty
        ' one, is copied as read.
        If NzString(pR("SCountry"), "") <> "UNDEF" Then
          .Add("SCountry", NzString(pR("SCountry"), ""))
        Else
          .Add("SCountry", String.Empty)
        End If
        .Add("RAddress1", NzString(pR("RAddress1"), ""))
        .Add("RAddress2", NzString(pR("RAddress2"), ""))
        .Add("RAddress3", NzString(pR("RAddress3"), ""))
        .Add("RAddress4", NzString(pR("RAddress4"), ""))
        .Add("RPostcode", NzString(pR("RPostcode"), ""))
        If NzString(pR("RCountry"), "") <> "UNDEF" Then
          .Add("RCountry", NzString(pR("RCountry"), ""))
        Else
          .Add("RCountry", String.Empty)
        End If
        .Add("IsCorporation", NzBoolean(pR("IsCorporation"), False))
        .Add("RegisteredNo", NzString(pR("RegisteredNumber"), ""))
        If NzString(pR("RCountry"), "") <> "UNDEF" Then
          ' CountryOrState is read from RCountry with the same UNDEF rule, so it always holds the
          ' same value as the RCountry key.
          .Add("CountryOrState", NzString(pR("RCountry"), ""))
        Else
          .Add("CountryOrState", String.Empty)
        End If
        .Add("PlaceOfReg", NzString(pR("PlaceOfreg"), ""))
        .Add("LegalForm", NzString(pR("LegalForm"), ""))
        .Add("GovLaw", NzString(pR("GovLaw"), ""))
        .Add("Notified", NzDate(pR("Notified"), Date.MinValue))
        .Add("Ceased", NzDate(pR("Ceased"), Date.MinValue))
        .Add("ResignedFiled", NzBoolean(pR("DateResignedFiled"), False))
        .Add("Condition1", NzLong(pR("Condition1"), 0))
        .Add("Condition2", NzLong(pR("Condition2"), 0))
        .Add("Condition3", NzLong(pR("Condition3"), 0))
        .Add("Condition4", NzLong(pR("Condition4"), 0))
        .Add("Condition5", NzLong(pR("Condition5"), 0))
        .Add("Status", NzLong(pR("Status"), 0))
        ' DateChanged falls back to Notified and then to Date.MinValue. A row with a null
        ' DateChanged but a set Notified date gets the Notified date here.
        .Add("DateChanged", NzDate(pR("DateChanged"), NzDate(pR("Notified"), Date.MinValue)))
      End With
      bAns = True
    End If
    Return bAns
  End Function

#End Region

#Region "Add Company Header fields into an existing Dictionary"
  ''' <summary>
  ''' Merges into a dictionary the caller already holds, so Dict must not be Nothing or the
  ''' ContainsKey call fails.
  ''' </summary>
  Public Sub AddCompanyFields(ByRef pCompanyHeader As clsPSCCompanyHeader, ByRef Dict As Dictionary(Of String, Object))
    With Dict
      ' CompanyName alone decides whether the six company keys are added, so a second call on the
      ' same dictionary changes nothing.
      If .ContainsKey("CompanyName") = False Then
        .Add("CompanyKey", pCompanyHeader.Refno)
        .Add("CompanyName", pCompanyHeader.Name)
        .Add("CompanyType", pCompanyHeader.Type)
        .Add("CompanyCAC", pCompanyHeader.CAC)
        .Add("CompanyRegisteredNo", pCompanyHeader.RegisteredNo)
        ' The review date is stored as a year-month-day text string, not as a Date.
        .Add("CompanyReviewDate", Format(pCompanyHeader.ReviewDate, "yyyy-MM-dd"))
      End If
    End With
  End Sub
#End Region

#Region "Statements Form - Add a Changes row including the statement DETAILS"
  ''' <summary>
  ''' Returns False without touching Dict when pR is Nothing. Otherwise it builds a new Dict holding
  ''' the keys, a statement, IsCorporation and a DateChanged value.
  ''' </summary>
  Public Function AddStatementsFields(pR As DataRow, pPR As DataRow, ByRef Dict As Dictionary(Of String, Object)) As Boolean
    Dim bAns As Boolean = False
    If pR IsNot Nothing Then
      Dict = New Dictionary(Of String, Object)
      With Dict
        .Add("CompanyKey", NzLong(pR("CompanyKey"), 0))
        .Add("OfficerKey", NzLong(pR("OfficerKey"), 0))
        .Add("PersonKey", NzLong(pR("PersonKey"), 0))
        '-- 1. Define Statement
        If String.IsNullOrEmpty(NzString(pR("Statement"), "")) = True Then
          '-- Force current Statements for RESIGNED, Removed and Removed and transferred to another CH Register
          Select Case NzLong(pR("Status"), 0)
            ' Forced statements come from clsConditionManager.GetCHShortStatement with a fixed
            ' code. Each of these paths sets StatementType to "Statement", except the Status 59
            ' path, which uses "Linked".
            Case 56
              .Add("Statement", clsConditionManager.GetCHShortStatement(50L, True))
              .Add("StatementType", "Statement")
            Case 57
              ' Exit Select leaves the outer Select here, so a Status 57 row without pPR gets no
              ' Statement or StatementType key.
              If pPR Is Nothing Then Exit Select
              Select Case NzLong(pPR("Status"), 0)
                Case 56 : .Add("Statement", clsConditionManager.GetCHShortStatement(50L, True)) : .Add("StatementType", "Statement")
                Case 58 : .Add("Statement", clsConditionManager.GetCHShortStatement(51L, True)) : .Add("StatementType", "Statement")
                Case 59
                  .Add("Statement", clsConditionManager.GetCHShortStatement(53L, True))
                  ' Non-corporate rows carry the title, forename, surname and date of birth as the
                  ' linked fields. Corporate rows carry only LinkedName.
                  If NzBoolean(pR("IsCorporation"), False) = False Then
                    .Add("LinkedTitle", NzString(pR("Title"), ""))
                    .Add("LinkedForename", NzString(pR("Forename"), ""))
                    .Add("LinkedSurname", NzString(pR("Surname"), ""))
                    .Add("LinkedDateOfBirth", NzDate(pR("DateOfBirth"), Date.MinValue))
                  Else
                    .Add("LinkedName", NzString(pR("Name"), ""))
                  End If
                  .Add("StatementType", "Linked")
                Case 60, 61
                  .Add("Statement", clsConditionManager.GetCHShortStatement(52L, True))
                  .Add("StatementType", "Statement")
                  ' WithdrawalReason comes from pPR, not pR. DateChanged is added here with a
                  ' Date.MinValue fallback, so the final ContainsKey check does not add it again.
                  .Add("WithdrawalReason", NzString(pPR("WithdrawalReason"), ""))
                  .Add("DateChanged", NzDate(pR("DateChanged"), Date.MinValue))
              End Select
            Case 58
              .Add("Statement", clsConditionManager.GetCHShortStatement(51L, True))
              .Add("StatementType", "Statement")
            Case 59
              .Add("Statement", clsConditionManager.GetCHShortStatement(53L, True))
              If NzBoolean(pR("IsCorporation"), False) = False Then
                .Add("LinkedTitle", NzString(pR("Title"), ""))
                .Add("LinkedForename", NzString(pR("Forename"), ""))
                .Add("LinkedSurname", NzString(pR("Surname"), ""))
                .Add("LinkedDateOfBirth", NzDate(pR("DateOfBirth"), Date.MinValue))
              Else
                .Add("LinkedName", NzString(pR("Name"), ""))
              End If
              .Add("StatementType", "Linked")
            Case 60, 61
              .Add("Statement", clsConditionManager.GetCHShortStatement(52L, True))
              .Add("StatementType", "Statement")
          End Select
          ' A Status outside the listed cases adds no Statement or StatementType, but
          ' IsCorporation is still read from the row.
          .Add("IsCorporation", NzBoolean(pR("IsCorporation"), False))
        Else
          '-- 2. Take the existing Statement
          .Add("Statement", pR("Statement"))
          .Add("StatementType", pR("StatementType"))
          ' When the row already has a statement, IsCorporation is stored as False whatever the
          ' row holds.
          .Add("IsCorporation", False)
        End If

        ' DateChanged is copied as the raw column value, so a null stays a database null instead
        ' of becoming Date.MinValue.
        If .ContainsKey("DateChanged") = False Then .Add("DateChanged", pR("DateChanged"))
      End With
      bAns = True
    End If
    Return bAns
  End Function
#End Region

#Region "Statements Form - Add a Changes row including the statement DETAILS"
  ''' <summary>
  ''' Each official statement will be maintained in the FORM tables. Temporary statements will be maintained in the CHANGES tables. Statement MUST
  ''' be written to the Changes tables in order for the table Selector to sort the records.
  ''' </summary>
  ''' <param name="pR"></param>
  ''' <param name="pPR"></param>
  ''' <param name="Dict"></param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Public Function AddStatementsFields062017(pR As DataRow, pPR As DataRow, ByRef Dict As Dictionary(Of String, Object), bWithdrawal As Boolean) As Boolean
    ' Follows the same path as AddStatementsFields, and also adds RegisterEntryDate for Status 57
    ' rows, and for rows with an existing statement when bWithdrawal is True.
    Dim bAns As Boolean = False
    If pR IsNot Nothing Then
      Dict = New Dictionary(Of String, Object)
      With Dict
        .Add("CompanyKey", NzLong(pR("CompanyKey"), 0))
        .Add("OfficerKey", NzLong(pR("OfficerKey"), 0))
        .Add("PersonKey", NzLong(pR("PersonKey"), 0))
        '-- 1. Define Statement
        If String.IsNullOrEmpty(NzString(pR("Statement"), "")) = True Then
          '-- We only force Statements if they are NOT already declared (on FORMS or in Changes tables)
          '-- Force current Statements for RESIGNED, Removed and Removed and transferred to another CH Register
          Select Case NzLong(pR("Status"), 0)
            Case 56
              .Add("Statement", clsConditionManager.GetCHShortStatement(50L, True))
              .Add("StatementType", "Statement")
            Case 57
              ' Exit Select leaves the outer Select, so without pPR the RegisterEntryDate step
              ' after the inner Select is skipped as well.
              If pPR Is Nothing Then Exit Select
              Select Case NzLong(pPR("Status"), 0)
                Case 56 : .Add("Statement", clsConditionManager.GetCHShortStatement(50L, True)) : .Add("StatementType", "Statement")
                Case 58 : .Add("Statement", clsConditionManager.GetCHShortStatement(51L, True)) : .Add("StatementType", "Statement")
                Case 59
                  .Add("Statement", clsConditionManager.GetCHShortStatement(53L, True))
                  If NzBoolean(pR("IsCorporation"), False) = False Then
                    .Add("LinkedTitle", NzString(pR("Title"), ""))
                    .Add("LinkedForename", NzString(pR("Forename"), ""))
                    .Add("LinkedSurname", NzString(pR("Surname"), ""))
                    .Add("LinkedDateOfBirth", NzDate(pR("DateOfBirth"), Date.MinValue))
                  Else
                    .Add("LinkedName", NzString(pR("Name"), ""))
                  End If
                  .Add("StatementType", "Linked")
                Case 60, 61
                  .Add("Statement", clsConditionManager.GetCHShortStatement(52L, True))
                  .Add("StatementType", "Statement")
                  .Add("WithdrawalReason", NzString(pPR("WithdrawalReason"), ""))
                  .Add("DateChanged", NzDate(pR("DateChanged"), Date.MinValue))
              End Select
              ' Added for every Status 57 row that has pPR, even when pPR's Status matches none of
              ' the inner cases. It uses pR's DateChanged, with a Date.MinValue fallback.
              .Add("RegisterEntryDate", NzDate(pR("DateChanged"), Date.MinValue))
            Case 58
              .Add("Statement", clsConditionManager.GetCHShortStatement(51L, True))
              .Add("StatementType", "Statement")
            Case 59
              .Add("Statement", clsConditionManager.GetCHShortStatement(53L, True))
              If NzBoolean(pR("IsCorporation"), False) = False Then
                .Add("LinkedTitle", NzString(pR("Title"), ""))
                .Add("LinkedForename", NzString(pR("Forename"), ""))
                .Add("LinkedSurname", NzString(pR("Surname"), ""))
                .Add("LinkedDateOfBirth", NzDate(pR("DateOfBirth"), Date.MinValue))
              Else
                .Add("LinkedName", NzString(pR("Name"), ""))
              End If
              .Add("StatementType", "Linked")
            Case 60, 61
              .Add("Statement", clsConditionManager.GetCHShortStatement(52L, True))
              .Add("StatementType", "Statement")
          End Select
          .Add("IsCorporation", NzBoolean(pR("IsCorporation"), False))
        Else
          '-- 2. Take the existing Statement
          .Add("Statement", pR("Statement"))
          .Add("StatementType", pR("StatementType"))
          .Add("IsCorporation", False)
          '-- RcdWithdrawn entries (pR = Form row) SHOULD still have the correct Statement.
          '-- We need the CH Register Entry Date to decide if the OIC job date will include the withdrawal statement.
          If bWithdrawal = True Then .Add("RegisterEntryDate", NzDate(pR("DateChanged"), Date.MinValue))
        End If

        ' DateChanged is only added here when neither the 60/61 inner branch nor anything earlier
        ' has set it. It keeps the raw column value.
        If .ContainsKey("DateChanged") = False Then .Add("DateChanged", pR("DateChanged"))
      End With
      bAns = True
    End If
    Return bAns
  End Function
#End Region
#End Region

#Region "Working with the CHANGES tables"

#Region "PSC"

#Region "Check the CHANGES rows of PSCs against the data on the FORMS tables"
  ''' <summary>Used to check if the PSC we are trying to download differs from its last entry in the CHANGES table. Returns False if nothing has changed.</summary>
  Public Function PSCHasChanged(PSCRow As DataRow, ByRef bImportMe As Boolean, Optional ByRef PSCDownload As DataRow = Nothing) As Boolean
    ' Both flags start True, so a PSC with no earlier entry is reported as changed and marked for
    ' import.
    Dim bHasChanged As Boolean = True
    bImportMe = True
    ' The lookup uses the row's OfficerKey and PSCRowType, so rows of different PSCRowType for one
    ' officer are compared separately.
    Dim lastR As DataRow = clsPSCChangeManager.GetLASTEntryForPSC(PSCRow("OfficerKey"), PSCRow("PSCRowType"))
    ' PSCDownload is used only when no CHANGES entry exists. A stored entry always takes
    ' precedence over it.
    If PSCDownload IsNot Nothing AndAlso lastR Is Nothing Then lastR = PSCDownload
    If lastR IsNot Nothing Then
      ' An empty result from ChangesDictionary means no field differs, and that alone clears
      ' bHasChanged.
      If clsPSCChangeManager.ChangesDictionary(lastR, CType(PSCRow, DataRow)).Count = 0 Then bHasChanged = False
      ' bImportMe is cleared only when both rows are ceased on the same date. If the incoming row
      ' has no Ceased date, or a different one, bImportMe stays True.
      If NzDate(lastR("Ceased"), Date.MinValue) <> Date.MinValue Then
        '-- Is this PSC already ceased? Look at the CEASED date (can't just look at the STATUS value since then a PSC could not be added multiple times)
        If NzDate(PSCRow("Ceased"), Date.MinValue) <> Date.MinValue Then
          '-- A PSC being imported does not need it's "Ceased" date set to MIN_DATE unless it's not already showing this date (quite likely). 
          '-- This check helps to identify constant changes in the CHANGES tables in the first import screen.
          If NzDate(lastR("Ceased"), Date.MinValue) = NzDate(PSCRow("Ceased"), Date.MinValue) Then bImportMe = False
        End If
      End If
    End If
    ' The two results are independent: a row can be unchanged yet still marked for import, or
    ' changed but not marked.
    Return bHasChanged
  End Function
#End Region

#End Region

#End Region

End Class
