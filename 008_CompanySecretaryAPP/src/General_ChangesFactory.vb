' Turns a client's stored change data into two parallel outputs for a filing: a dictionary of
' caption-to-value pairs for display, and a populated CHFilerClasses filing object. The two
' address methods also return a one-row UKAddressDataTable holding the same address. Each method
' that takes a table reads only its first row, and all of them write into the dictionary with Add,
' so a caption already present makes Add throw. GetNew_AD03_AD04 loads the selected client's
' current SAIL flags and asks Get_AD03AndAD04Changes, register by register, whether each one
' moves; it then reports the moving registers both as dictionary entries and as a RegisterList
' array.
Imports ClientManager_DAL
Imports CompanySecretary_APP.General

Partial Public Class General_ChangesFactory

#Region "Properties"
    Shared Property Message As String
    Shared Property WarningMessageBoolean As Boolean

#End Region

#Region "Constructor"
    ''' <summary>
    ''' Resets shared state rather than per-instance state, so constructing a factory anywhere
    ''' clears Message and WarningMessageBoolean for every existing instance too.
    ''' </summary>
    Public Sub New()
        Message = ""
        WarningMessageBoolean = False
    End Sub
#End Region

#Region "Methods"


    ''' <summary>
    ''' Reads the first row of tbl_In and adds the new reference date to FieldsInOut for display. It
    ''' fills eFileData_InOut with the old date, the new date and the shorten-or-extend period, plus
    ''' the five-year extension details when an extension has a reason. The two steps fail
    ''' differently: a display failure is shown and ignored, while a filing failure is shown and
    ''' rethrown. Returns True whenever it returns.
    ''' </summary>
    Public Function Get_NewAC_RefDate(ByVal tbl_In As ds_Crystal.AA01_AC_RefDateDataTable, ByRef FieldsInOut As Dictionary(Of String, Object), ByRef eFileData_InOut As CHFilerClasses.ChangeAccountingReferenceDate) As Boolean
        Dim bReturn As Boolean = True
        With FieldsInOut
            Try
                ' Formats the day number, a space and the month name from MonthName, with no year;
                ' for example, day 5 of month 4 yields "5 " followed by MonthName(4). An empty
                ' tbl_In or a key already in FieldsInOut ends up in the Catch below.
                .Add("New Accounting Ref.Date", CStr(tbl_In(0).New_Date.Day & " " &
                                                  MonthName(tbl_In(0).New_Date.Month)))
            Catch ex As Exception
                ' Errors here are only shown, so execution continues to the filing block, which
                ' hits the same error again if tbl_In has no rows.
                MsgBox(ex.ToString)
            End Try
        End With

        With eFileData_InOut
            Try
                .AccountRefDate = tbl_In(0).Old_Date
                .AmendedAccountRefDate = tbl_In(0).New_Date

                Dim sValue As String = tbl_In(0).ShortenOrExtend
                ' Enum.Parse, reached through the enum type, converts the stored text to the enum
                ' member of that name; text with no matching member throws ArgumentException,
                ' which the Catch below shows and rethrows.
                .ChangeToPeriod = CHFilerClasses.ChangeAccountingReferenceDateChangeToPeriod.Parse(GetType(CHFilerClasses.ChangeAccountingReferenceDateChangeToPeriod), sValue)

                ' Compares the raw stored text with the member name, so only the exact text
                ' "EXTEND" takes this branch; any other value that parsed leaves
                ' FiveYearExtensionDetails unset.
                If tbl_In(0).ShortenOrExtend.ToString = CHFilerClasses.ChangeAccountingReferenceDateChangeToPeriod.EXTEND.ToString Then
                    sValue = tbl_In(0).ExtendReason
                    ' A reason of empty text, or Nothing (which VB compares equal to empty text),
                    ' attaches no extension details at all.
                    If sValue <> "" Then
                        Dim dr As New CHFilerClasses.ChangeAccountingReferenceDateFiveYearExtensionDetails
                        dr.ExtensionReason = CHFilerClasses.ChangeAccountingReferenceDateFiveYearExtensionDetailsExtensionReason.Parse(GetType(CHFilerClasses.ChangeAccountingReferenceDateFiveYearExtensionDetailsExtensionReason), sValue)
                        ' Only the reason text "STATE" also copies ExtendCode into
                        ' ExtensionAuthorisedCode; other reasons leave that field unset.
                        If sValue = "STATE" Then
                            dr.ExtensionAuthorisedCode = tbl_In(0).ExtendCode
                        End If
                        .FiveYearExtensionDetails = dr
                    End If
                End If
            Catch ex As Exception
                ' Shows the error and then rethrows it, so a bad period or reason aborts the
                ' caller while eFileData_InOut may already hold the two dates set above.
                MsgBox(ex.ToString)
                Throw ex
            End Try
        End With

        Return bReturn

    End Function
    ''' <summary>
    ''' Copies the first row of the combined register table into three places: caption-keyed display
    ''' entries in FieldsInOut, the fields of UkAddressInOut, and a new one-row UKAddressDataTable
    ''' that is returned. No exceptions are caught here, so an empty table or a duplicate caption
    ''' propagates to the caller.
    ''' </summary>
    Public Function Get_NewRegAddress(ByVal tbl_In As ds_ClientManager.CombinedRegisterDataTable, ByRef FieldsInOut As Dictionary(Of String, Object),
                                      ByRef UkAddressInOut As CHFilerClasses.UKAddressType) As ds_ClientManager.UKAddressDataTable


        With FieldsInOut
            .Add(tbl_In.CareOfNameColumn.Caption, tbl_In(0).CareOfName)
            .Add(tbl_In.PremiseColumn.Caption, tbl_In(0).Premise)
            .Add(tbl_In.StreetColumn.Caption, tbl_In(0).Street)
            .Add(tbl_In.PostTownColumn.Caption, tbl_In(0).PostTown)
            .Add(tbl_In.PostcodeColumn.Caption, tbl_In(0).Postcode)
            .Add(tbl_In.CountyColumn.Caption, tbl_In(0).County)


            ' With no country, the display entry holds the UNDEF enum value itself rather than
            ' text. The text "Undefined" is not singled out here and still goes through
            ' get_CountryText, unlike in the two blocks below.
            If tbl_In(0).IsCountryNull = True OrElse tbl_In(0).Country = String.Empty Then
                .Add(tbl_In.CountryColumn.Caption, CHFilerClasses.UKAddressTypeCountry.UNDEF)
            Else
                .Add(tbl_In.CountryColumn.Caption, get_CountryText(tbl_In(0).Country))
            End If
        End With

        With UkAddressInOut
            .Premise = tbl_In(0).Premise
            .Street = tbl_In(0).Street
            .CareofName = tbl_In(0).CareOfName

            If tbl_In(0).IsCountryNull = True OrElse tbl_In(0).Country = String.Empty Then
                .Country = CHFilerClasses.UKAddressTypeCountry.UNDEF
            ElseIf tbl_In(0).Country = "Undefined" Then
                .Country = CHFilerClasses.UKAddressTypeCountry.UNDEF
            Else
                ' Hyphens are removed before the lookup, so "A-B" is looked up as "AB".
                .Country = CountryToInt(Replace(tbl_In(0).Country, "-", ""))
            End If

            .County = tbl_In(0).County

            ' PoBox and Thoroughfare are set to empty text rather than read from tbl_In, so any
            ' values UkAddressInOut held before are overwritten.
            .PoBox = ""
            .Postcode = tbl_In(0).Postcode
            .PostTown = tbl_In(0).PostTown
            .Thoroughfare = ""

        End With

        ' Builds a detached table whose single row mirrors UkAddressInOut, except that Country is
        ' stored as CStr of the resolved enum value instead of as the enum.
        Dim tblBankAddress As New ClientManager_DAL.ds_ClientManager.UKAddressDataTable
        Dim pRow As ClientManager_DAL.ds_ClientManager.UKAddressRow

        pRow = tblBankAddress.NewRow
        With pRow
            .Id = CStr("")
            .Premise = CStr(tbl_In(0).Premise)
            .Street = CStr(tbl_In(0).Street)

            .CareOfName = CStr(tbl_In(0).CareOfName)

            If tbl_In(0).IsCountryNull = True OrElse tbl_In(0).Country = String.Empty Then
                .Country = CStr(CHFilerClasses.UKAddressTypeCountry.UNDEF)
            ElseIf tbl_In(0).Country = "Undefined" Then
                .Country = CStr(CHFilerClasses.UKAddressTypeCountry.UNDEF)
            Else
                .Country = CStr(CountryToInt(Replace(tbl_In(0).Country, "-", "")))
            End If


            .County = tbl_In(0).County
            .PoBox = CStr("")
            .Postcode = tbl_In(0).Postcode
            .PostTown = tbl_In(0).PostTown
            .Thoroughfare = CStr("")
        End With

        tblBankAddress.Rows.Add(pRow)
        ' AcceptChanges marks the added row Unchanged, so a data adapter update run on the
        ' returned table would find no pending insert.
        tblBankAddress.AcceptChanges()
        Return tblBankAddress


    End Function

    ''' <summary>
    ''' Produces the same three outputs as Get_NewRegAddress, but from the first SAIL row, which
    ''' also supplies PoBox and Thoroughfare. Country gets no empty or "Undefined" handling and no
    ''' hyphen removal here, so the stored value goes to get_CountryText and CountryToInt unchanged.
    ''' </summary>
    Public Function Get_NewSailAddress(ByVal tbl_SaliIn As ds_ClientManager.SAILDataTable, ByRef AD02_FieldsInOut As Dictionary(Of String, Object),
                                      ByRef UkAddressInOut As CHFilerClasses.UKAddressType) As ds_ClientManager.UKAddressDataTable


        With AD02_FieldsInOut
            .Add(tbl_SaliIn.CareOfNameColumn.Caption, tbl_SaliIn(0).CareOfName)
            .Add(tbl_SaliIn.PremiseColumn.Caption, tbl_SaliIn(0).Premise)
            .Add(tbl_SaliIn.StreetColumn.Caption, tbl_SaliIn(0).Street)
            .Add(tbl_SaliIn.PostTownColumn.Caption, tbl_SaliIn(0).PostTown)
            .Add(tbl_SaliIn.PostCodeColumn.Caption, tbl_SaliIn(0).PostCode)
            .Add(tbl_SaliIn.CountyColumn.Caption, tbl_SaliIn(0).County)
            .Add(tbl_SaliIn.CountryColumn.Caption, get_CountryText(tbl_SaliIn(0).Country))
            ' PoBox is shown in the dictionary, but Thoroughfare is written only to UkAddressInOut
            ' and the returned row, never to the display entries.
            .Add(tbl_SaliIn.PoBoxColumn.Caption, tbl_SaliIn(0).PoBox)
        End With

        With UkAddressInOut
            .Premise = tbl_SaliIn(0).Premise
            .Street = tbl_SaliIn(0).Street
            .CareofName = tbl_SaliIn(0).CareOfName
            .Country = CountryToInt(tbl_SaliIn(0).Country)
            .County = tbl_SaliIn(0).County
            .PoBox = tbl_SaliIn(0).PoBox
            .Postcode = tbl_SaliIn(0).PostCode
            .PostTown = tbl_SaliIn(0).PostTown
            .Thoroughfare = tbl_SaliIn(0).Thoroughfare
        End With

        Dim tblSAIAddress As New ClientManager_DAL.ds_ClientManager.UKAddressDataTable
        Dim pRow As ClientManager_DAL.ds_ClientManager.UKAddressRow

        pRow = tblSAIAddress.NewRow
        With pRow
            .Id = CStr("")
            .Premise = CStr(tbl_SaliIn(0).Premise)
            .Street = CStr(tbl_SaliIn(0).Street)
            .CareOfName = CStr(tbl_SaliIn(0).CareOfName)
            .Country = CStr(CountryToInt(tbl_SaliIn(0).Country))
            .County = CStr(tbl_SaliIn(0).County)
            .PoBox = tbl_SaliIn(0).PoBox
            .Postcode = CStr(tbl_SaliIn(0).PostCode)
            .PostTown = CStr(tbl_SaliIn(0).PostTown)
            .Thoroughfare = CStr(tbl_SaliIn(0).Thoroughfare)
        End With

        tblSAIAddress.Rows.Add(pRow)
        tblSAIAddress.AcceptChanges()
        Return tblSAIAddress


    End Function

    ''' <summary>
    ''' Decides whether one register moves in this filing. It looks for a ColumnChanges entry for
    ''' ColumNameIn whose NewValue equals StateIn; both recognised modes search the same way, and
    ''' any other ModeIn finds nothing and yields False. When StateIn is True the register qualifies
    ''' only if it is not already AD03. When StateIn is False it qualifies only if it is currently
    ''' AD03 and not AD04.
    ''' </summary>
    Private Function Get_AD03AndAD04Changes(ByVal ColumnChangesIn As List(Of ColumnChanges),
                                            ByVal ColumNameIn As String,
                                            ByVal AD03_State As Boolean, ByVal AD04_State As Boolean,
                                            ByVal ModeIn As String,
                                            ByVal StateIn As Boolean) As Boolean

        Dim bReturn As Boolean = False

        Dim obj As ColumnChanges = Nothing

        If ModeIn = "REPORT-MODE" Then
            obj = ColumnChangesIn.Find(Function(p) p.ColumName = ColumNameIn AndAlso p.NewValue = StateIn)
        End If

        If ModeIn = "EDIT-MODE" Then
            obj = ColumnChangesIn.Find(Function(p) p.ColumName = ColumNameIn AndAlso p.NewValue = StateIn)
        End If

        If obj IsNot Nothing Then
            If StateIn = True Then
                ' Example: StateIn True with AD03 already True gives False, so a register flagged
                ' AD03 is not reported again.
                bReturn = If(AD03_State = False, True, False)
            Else
                ' Example: StateIn False with AD03 True and AD04 False gives True; if AD04 is also
                ' True the result is False.
                bReturn = If(AD03_State = True And AD04_State = False, True, False)
            End If
        Else
            bReturn = False
        End If


        Return bReturn
    End Function

    ''' <summary>
    ''' Builds the location-change filing for the selected client. It loads the client's current
    ''' SAIL row and derives a new SAILRow whose _Ind flags mark which registers move in the
    ''' direction given by StateIn. It then adds one caption-to-EventText entry per moving register
    ''' to CHFiler_FieldsInOut, and fills oRecordChangeOfLocation_InOut.Items with a move indicator
    ''' followed by one RegisterList per moving register. The one-row flag table is returned.
    ''' </summary>
    Public Function GetNew_AD03_AD04(ByRef oRecordChangeOfLocation_InOut As CHFilerClasses.RecordChangeOfLocation, ByRef CHFiler_FieldsInOut As Dictionary(Of String, Object),
                                     ByVal ColumnChangesIn As List(Of ColumnChanges),
                                     ByVal ModeIn As String, ByVal StateIn As Boolean, ByVal bLLP As Boolean) As ds_ClientManager.SAILDataTable


        Dim objSailIntBLL As New ClientManager_BLL.SAILBLL
        Dim tblSailInt As New ClientManager_DAL.ds_ClientManager.SAILDataTable
        Dim EventText As String = "No Action"

        If StateIn = True Then
            EventText = "Change to SAIL Address (AD03)"
        Else
            EventText = "Change back to Reg.Office Address (AD04)"
        End If

        Dim SAILRow As ClientManager_DAL.ds_ClientManager.SAILRow
        SAILRow = tblSailInt.NewRow


        Dim tblSail_Old As New ClientManager_DAL.ds_ClientManager.SAILDataTable


        Dim AD03_Details As CHFilerClasses.RecordChangeOfLocationMoveToSAILAddress
        Dim AD04_Details As CHFilerClasses.RecordChangeOfLocationMoveToRegisteredOffice

        Try
            ' The old row is found through General_SelectedClient.RepID, not through any
            ' parameter, so the selected client must be set first; a client with no SAIL row makes
            ' tblSail_Old(0) throw below.
            tblSail_Old = objSailIntBLL.GetBy_Client_Id(General_SelectedClient.RepID)

        Catch ex As Exception
            Throw ex
        End Try

        SAILRow.Id = "DummyValue"

        ' Each call pairs a flag column name with the matching _AD03 and _AD04 columns of the old
        ' row; a name that matches no ColumName in ColumnChangesIn leaves that flag False.
        With tblSail_Old(0)
            SAILRow.RegisterOfMembers_Ind = Get_AD03AndAD04Changes(ColumnChangesIn, "RegisterOfMembers_Ind", .RegisterOfMembers_AD03, .RegisterOfMembers_AD04, ModeIn, StateIn)
            SAILRow.RegisterOfDebHolders_Ind = Get_AD03AndAD04Changes(ColumnChangesIn, "RegisterOfDebHolders_Ind", .RegisterOfDebHolders_AD03, .RegisterOfDebHolders_AD04, ModeIn, StateIn)
            SAILRow.DirectorsServiceContracts_Ind = Get_AD03AndAD04Changes(ColumnChangesIn, "DirectorsServiceContracts_Ind", .DirectorsServiceContracts_AD03, .DirectorsServiceContracts_AD04, ModeIn, StateIn)
            SAILRow.DirectorsIndemnities_Ind = Get_AD03AndAD04Changes(ColumnChangesIn, "DirectorsIndemnities_Ind", .DirectorsIndemnities_AD03, .DirectorsIndemnities_AD04, ModeIn, StateIn)
            SAILRow.InstrOfCharges_EWI_Ind = Get_AD03AndAD04Changes(ColumnChangesIn, "InstrOfCharges_EWI_Ind", .InstrOfCharges_EWI_AD03, .InstrOfCharges_EWI_AD04, ModeIn, StateIn)
            SAILRow.InstrOfCharges_SCO_Ind = Get_AD03AndAD04Changes(ColumnChangesIn, "InstrOfCharges_SCO_Ind", .InstrOfCharges_SCO_AD03, .InstrOfCharges_SCO_AD04, ModeIn, StateIn)
            SAILRow.OwnSharesPurchase_Ind = Get_AD03AndAD04Changes(ColumnChangesIn, "OwnSharesPurchase_Ind", .OwnSharesPurchase_AD03, .OwnSharesPurchase_AD04, ModeIn, StateIn)
            SAILRow.OwnSharesPrivateCapital_Ind = Get_AD03AndAD04Changes(ColumnChangesIn, "OwnSharesPrivateCapital_Ind", .OwnSharesPrivateCapital_AD03, .OwnSharesPrivateCapital_AD04, ModeIn, StateIn)
            SAILRow.RegisterOfDirectors_Ind = Get_AD03AndAD04Changes(ColumnChangesIn, "RegisterOfDirectors_Ind", .RegisterOfDirectors_AD03, .RegisterOfDirectors_AD04, ModeIn, StateIn)
            SAILRow.RegisterOfPSCs_Ind = Get_AD03AndAD04Changes(ColumnChangesIn, "RegisterOfPSCs_Ind", .RegisterOfPSCs_AD03, .RegisterOfPSCs_AD04, ModeIn, StateIn)
            SAILRow.RecordsOfResolutions_Ind = Get_AD03AndAD04Changes(ColumnChangesIn, "RecordsOfResolutions_Ind", .RecordsOfResolutions_AD03, .RecordsOfResolutions_AD04, ModeIn, StateIn)
            SAILRow.RegisterOfSecretaries_Ind = Get_AD03AndAD04Changes(ColumnChangesIn, "RegisterOfSecretaries_Ind", .RegisterOfSecretaries_AD03, .RegisterOfSecretaries_AD04, ModeIn, StateIn)
            SAILRow.RegisterOfInterests_Ind = Get_AD03AndAD04Changes(ColumnChangesIn, "RegisterOfInterests_Ind", .RegisterOfInterests_AD03, .RegisterOfInterests_AD04, ModeIn, StateIn)
            SAILRow.ReportToMembers_Ind = Get_AD03AndAD04Changes(ColumnChangesIn, "ReportToMembers_Ind", .ReportToMembers_AD03, .ReportToMembers_AD04, ModeIn, StateIn)
            SAILRow.HistoricRegisterOfPSCs_Ind = Get_AD03AndAD04Changes(ColumnChangesIn, "HistoricRegisterOfPSCs_Ind", .HistoricRegisterOfPSCs_AD03, .HistoricRegisterOfPSCs_AD04, ModeIn, StateIn)
            SAILRow.HistoricRegisterOfMembers_Ind = Get_AD03AndAD04Changes(ColumnChangesIn, "HistoricRegisterOfMembers_Ind", .HistoricRegisterOfMembers_AD03, .HistoricRegisterOfMembers_AD04, ModeIn, StateIn)
        End With

        ' AcceptChanges leaves the row Unchanged; the table then serves as the source of the flags
        ' below and is returned.
        tblSailInt.Rows.Add(SAILRow)
        tblSailInt.AcceptChanges()

        ' Entries are keyed by the flag columns' captions, so none may already be in
        ' CHFiler_FieldsInOut or Add throws. The order of entries here differs from the order used
        ' for Items below.
        With CHFiler_FieldsInOut


            If tblSailInt(0).RegisterOfMembers_Ind = True Then
                .Add(tblSailInt.RegisterOfMembers_IndColumn.Caption, EventText)
            End If

            If tblSailInt(0).RegisterOfDirectors_Ind = True Then

                .Add(tblSailInt.RegisterOfDirectors_IndColumn.Caption, EventText)
            End If

            If tblSailInt(0).RegisterOfPSCs_Ind = True Then

                .Add(tblSailInt.RegisterOfPSCs_IndColumn.Caption, EventText)
            End If

            If tblSailInt(0).DirectorsServiceContracts_Ind = True Then

                .Add(tblSailInt.DirectorsServiceContracts_IndColumn.Caption, EventText)
            End If

            If tblSailInt(0).DirectorsIndemnities_Ind = True Then

                .Add(tblSailInt.DirectorsIndemnities_IndColumn.Caption, EventText)
            End If


            If tblSailInt(0).RegisterOfSecretaries_Ind = True Then

                .Add(tblSailInt.RegisterOfSecretaries_IndColumn.Caption, EventText)
            End If

            If tblSailInt(0).RecordsOfResolutions_Ind = True Then

                .Add(tblSailInt.RecordsOfResolutions_IndColumn.Caption, EventText)
            End If

            If tblSailInt(0).OwnSharesPurchase_Ind = True Then

                .Add(tblSailInt.OwnSharesPurchase_IndColumn.Caption, EventText)
            End If

            If tblSailInt(0).OwnSharesPrivateCapital_Ind = True Then

                .Add(tblSailInt.OwnSharesPrivateCapital_IndColumn.Caption, EventText)
            End If

            If tblSailInt(0).RegisterOfDebHolders_Ind = True Then

                .Add(tblSailInt.RegisterOfDebHolders_IndColumn.Caption, EventText)
            End If


            If tblSailInt(0).ReportToMembers_Ind = True Then

                .Add(tblSailInt.ReportToMembers_IndColumn.Caption, EventText)
            End If


            If tblSailInt(0).RegisterOfInterests_Ind = True Then

                .Add(tblSailInt.RegisterOfInterests_IndColumn.Caption, EventText)
            End If

            If tblSailInt(0).InstrOfCharges_EWI_Ind = True Then

                .Add(tblSailInt.InstrOfCharges_EWI_IndColumn.Caption, EventText)
            End If

            If tblSailInt(0).InstrOfCharges_SCO_Ind = True Then

                .Add(tblSailInt.InstrOfCharges_SCO_IndColumn.Caption, EventText)
            End If

            If tblSailInt(0).HistoricRegisterOfPSCs_Ind = True Then

                .Add(tblSailInt.HistoricRegisterOfPSCs_IndColumn.Caption, EventText)
            End If

            If tblSailInt(0).HistoricRegisterOfMembers_Ind = True Then

                .Add(tblSailInt.HistoricRegisterOfMembers_IndColumn.Caption, EventText)
            End If

        End With

        AD04_Details = Nothing
        AD03_Details = Nothing

        Try

            Dim iCount As Integer
            iCount = ColumnChangesIn.Count
            Dim iMax As Integer
            ' A flag can only be True when a ColumnChanges entry names it, so at most iCount
            ' registers are written, at indices 1 to iCount, and the array is made iMax + 1 =
            ' iCount + 2 long. Example: 3 changes with 2 moving registers give indices 0 to 4,
            ' with 1 and 2 filled and 3 and 4 left Nothing.
            iMax = iCount + 1


            ' With no changes, Items is left as the caller passed it; every flag is then False
            ' anyway, because Find has nothing to match.
            If iCount > 0 Then

                If StateIn = True Then
                    ' Index 0 takes the move indicator chosen by StateIn. Nothing gives the enum's only value, true.
                    ' Register entries are written from index 1.
                    oRecordChangeOfLocation_InOut.Items = {AD03_Details}
                Else
                    oRecordChangeOfLocation_InOut.Items = {AD04_Details}
                End If

                With oRecordChangeOfLocation_InOut
                    ' ReDim Preserve keeps the indicator at index 0 and adds empty slots after it.
                    ReDim Preserve .Items(iMax)
                End With

                ' iArray is incremented before each write, so register entries start at index 1
                ' and follow this fixed sequence regardless of the order of ColumnChangesIn.
                Dim iArray As Integer = 0

                ' Only the members register depends on bLLP: it gets LLPMEMBERS for an LLP and
                ' MEMBER otherwise.
                If bLLP = True Then
                    If tblSailInt(0).RegisterOfMembers_Ind = True Then
                        iArray = iArray + 1
                        oRecordChangeOfLocation_InOut.Items(iArray) = New CHFilerClasses.RegisterList With {.RecordType = CHFilerClasses.RecordType.LLPMEMBERS}
                    End If
                Else
                    If tblSailInt(0).RegisterOfMembers_Ind = True Then
                        iArray = iArray + 1
                        oRecordChangeOfLocation_InOut.Items(iArray) = New CHFilerClasses.RegisterList With {.RecordType = CHFilerClasses.RecordType.MEMBER}
                    End If
                End If


                If tblSailInt(0).RegisterOfDirectors_Ind = True Then
                    iArray = iArray + 1
                    oRecordChangeOfLocation_InOut.Items(iArray) = New CHFilerClasses.RegisterList With {.RecordType = CHFilerClasses.RecordType.DIR}

                End If


                If tblSailInt(0).RegisterOfPSCs_Ind = True Then
                    iArray = iArray + 1
                    oRecordChangeOfLocation_InOut.Items(iArray) = New CHFilerClasses.RegisterList With {.RecordType = CHFilerClasses.RecordType.PSC}
                End If


                If tblSailInt(0).DirectorsServiceContracts_Ind = True Then
                    iArray = iArray + 1
                    oRecordChangeOfLocation_InOut.Items(iArray) = New CHFilerClasses.RegisterList With {.RecordType = CHFilerClasses.RecordType.DIRCONTRACT}
                End If


                If tblSailInt(0).RegisterOfSecretaries_Ind = True Then
                    iArray = iArray + 1
                    oRecordChangeOfLocation_InOut.Items(iArray) = New CHFilerClasses.RegisterList With {.RecordType = CHFilerClasses.RecordType.SEC}

                End If

                If tblSailInt(0).RecordsOfResolutions_Ind = True Then
                    iArray = iArray + 1
                    oRecordChangeOfLocation_InOut.Items(iArray) = New CHFilerClasses.RegisterList With {.RecordType = CHFilerClasses.RecordType.RESMEET}

                End If

                If tblSailInt(0).RegisterOfDebHolders_Ind = True Then
                    iArray = iArray + 1
                    oRecordChangeOfLocation_InOut.Items(iArray) = New CHFilerClasses.RegisterList With {.RecordType = CHFilerClasses.RecordType.DEB}

                End If

                If tblSailInt(0).InstrOfCharges_EWI_Ind = True Then
                    iArray = iArray + 1
                    oRecordChangeOfLocation_InOut.Items(iArray) = New CHFilerClasses.RegisterList With {.RecordType = CHFilerClasses.RecordType.CHARGEEWNI}


                End If

                If tblSailInt(0).InstrOfCharges_SCO_Ind = True Then
                    iArray = iArray + 1
                    oRecordChangeOfLocation_InOut.Items(iArray) = New CHFilerClasses.RegisterList With {.RecordType = CHFilerClasses.RecordType.CHARGESC}

                End If

                If tblSailInt(0).OwnSharesPurchase_Ind = True Then
                    iArray = iArray + 1
                    oRecordChangeOfLocation_InOut.Items(iArray) = New CHFilerClasses.RegisterList With {.RecordType = CHFilerClasses.RecordType.OWNSHRPURCH}

                End If

                If tblSailInt(0).OwnSharesPrivateCapital_Ind = True Then

                    iArray = iArray + 1
                    oRecordChangeOfLocation_InOut.Items(iArray) = New CHFilerClasses.RegisterList With {.RecordType = CHFilerClasses.RecordType.OWNSHRCAP}
                End If

                If tblSailInt(0).ReportToMembers_Ind = True Then

                    iArray = iArray + 1
                    oRecordChangeOfLocation_InOut.Items(iArray) = New CHFilerClasses.RegisterList With {.RecordType = CHFilerClasses.RecordType.INVEST}

                End If

                If tblSailInt(0).RegisterOfInterests_Ind = True Then
                    iArray = iArray + 1
                    oRecordChangeOfLocation_InOut.Items(iArray) = New CHFilerClasses.RegisterList With {.RecordType = CHFilerClasses.RecordType.INTEREST}

                End If

                If tblSailInt(0).DirectorsIndemnities_Ind = True Then
                    iArray = iArray + 1
                    oRecordChangeOfLocation_InOut.Items(iArray) = New CHFilerClasses.RegisterList With {.RecordType = CHFilerClasses.RecordType.DIRINDEM}

                End If


                If tblSailInt(0).HistoricRegisterOfPSCs_Ind = True Then
                    iArray = iArray + 1
                    oRecordChangeOfLocation_InOut.Items(iArray) = New CHFilerClasses.RegisterList With {.RecordType = CHFilerClasses.RecordType.PSCHISTORICAL}

                End If

                If tblSailInt(0).HistoricRegisterOfMembers_Ind = True Then
                    iArray = iArray + 1
                    oRecordChangeOfLocation_InOut.Items(iArray) = New CHFilerClasses.RegisterList With {.RecordType = CHFilerClasses.RecordType.MEMBERHISTORICAL}
                End If


            End If

        Catch ex As Exception
            Throw ex
        End Try

        ' The returned row carries only the derived _Ind flags and the Id assigned above; none of
        ' its other columns are assigned in this method.
        Return tblSailInt

    End Function

#End Region

End Class
