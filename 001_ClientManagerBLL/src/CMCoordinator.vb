' Business-layer facade that the user interface calls for timesheets, clients, billing and
' per-user print lists. Timesheet work goes to one TimesheetCoordinator that every constructor
' creates. Client lookups go to Search, and user settings and suspended bills go to ClsUser.
' Invoice, timesheet-billing and print-table work builds SQL here and runs it through Dac. State
' shared between calls is held in this object: GetInterimTotals fills the two running totals, and
' DeleteClientData collects its messages and the delete count.
Imports ClientManager_DAL
Imports DAC_DAL

Public Class CMCoordinator
	''' <summary>
	''' Five dates of the working week that getWeekNumber last matched: the week's start date, the
	''' next three days, then the week's stored end date.
	''' </summary>
	Private fWorkingWeek(4) As Date
	Private fClientEntities() As String
	''' <summary>
	''' Sum of outstanding interim bills for one client, written by GetInterimTotals and exposed as
	''' TotalBill.
	''' </summary>
	Private fTotalBill As Double
	''' <summary>
	''' Sum of timesheet totals on outstanding interim invoices, written by GetInterimTotals and
	''' exposed as TotalWIPAmount.
	''' </summary>
	Private fTotalTimesheet As Double
	Private fReportsPath As String
	Private fPMDebug As Boolean
	Private fTimesheetManager As TimesheetCoordinator
	Private Const TAXYEAR As String = "2016"


	''' <summary>
	''' The year rolls over on 5 April. Any day from January to March, or 1 to 4 April, gives the
	''' previous calendar year. From 5 April on, it gives the current year. For example, 4 April
	''' gives year minus one and 5 April gives the year itself.
	''' </summary>
	Public ReadOnly Property CurrentTaxYear() As String
		Get
			Dim iYear As Integer

			If Now.Month < 4 Then
				iYear = Now.Year - 1
			Else
				If Now.Month = 4 Then
					If Now.Day < 5 Then
						iYear = Now.Year - 1
					Else
						iYear = Now.Year
					End If
				Else
					iYear = Now.Year
				End If
			End If

			Return (iYear.ToString)
		End Get
	End Property

#Region " TimesheetCoordinator DataStructure + Associations"

	''' <summary>
	''' The properties in this region hold no state of their own. Each reads or writes the same
	''' member on fTimesheetManager, so they only work after a constructor has created it.
	''' </summary>
	Public ReadOnly Property TimesheetLayout() As Integer
		Get
			Return fTimesheetManager.TimesheetLayout
		End Get
	End Property

	Public Property PreviousTimesheet() As Timesheet
		Get
			Return fTimesheetManager.PreviousTimesheet
		End Get
		Set(ByVal Value As Timesheet)
			fTimesheetManager.PreviousTimesheet = Value
		End Set
	End Property

	Public Property PreviousTimesheetChanged() As Boolean
		Get
			Return fTimesheetManager.PreviousTimesheetChanged
		End Get
		Set(ByVal Value As Boolean)
			fTimesheetManager.PreviousTimesheetChanged = Value
		End Set
	End Property

	Public Property NewTimesheetEntry() As Timesheet
		Get
			Return fTimesheetManager.NewTimesheetEntry
		End Get
		Set(ByVal Value As Timesheet)
			fTimesheetManager.NewTimesheetEntry = Value
		End Set
	End Property

	Public ReadOnly Property TimesheetWeeksAndDates() As Dictionary(Of String, List(Of Date))
		Get
			Return fTimesheetManager.TimesheetWeeksAndDates
		End Get
	End Property

	Public Property WeeklyTimesheets() As Boolean
		Get
			Return fTimesheetManager.WeeklyTimesheets
		End Get
		Set(ByVal Value As Boolean)
			fTimesheetManager.WeeklyTimesheets = Value
		End Set
	End Property

	''' <summary>
	''' Each read calls Utility.GetServiceItems again, because nothing is cached in this class.
	''' </summary>
	Public ReadOnly Property ListOfServiceItems() As List(Of clsServiceItem)
		Get
			Return Utility.GetServiceItems
		End Get
	End Property

	Public Property ClientEntities() As String()
		Set(ByVal Value As String())
			fClientEntities = Value
		End Set
		Get
			Return fClientEntities
		End Get
	End Property

	Public Property TotalBill() As Double
		Get
			Return fTotalBill
		End Get
		Set(ByVal Value As Double)
			fTotalBill = Value
		End Set
	End Property

	Public Property TotalWIPAmount() As Double
		Get
			Return fTotalTimesheet
		End Get
		Set(ByVal Value As Double)
			fTotalTimesheet = Value
		End Set
	End Property
	Public Property ReportsPath() As String
		Get
			Return fReportsPath
		End Get
		Set(ByVal Value As String)
			fReportsPath = Value

		End Set
	End Property

	Public Property TimesheetLayoutChange() As Boolean
		Get
			Return fTimesheetManager.LayoutChange
		End Get
		Set(ByVal Value As Boolean)
			fTimesheetManager.LayoutChange = Value
		End Set
	End Property
	Public Property PMDebug() As Boolean
		Get
			Return fPMDebug
		End Get
		Set(ByVal Value As Boolean)
			fPMDebug = Value
		End Set
	End Property
#End Region

	''' <summary>
	''' DeleteClientData only appends to this text and never resets it, so callers clear it between
	''' runs if they want one run's errors.
	''' </summary>
	Private _ErrorMessage As String
	Public Property ErrorMessage() As String
		Get
			Return _ErrorMessage
		End Get
		Set(ByVal Value As String)
			_ErrorMessage = Value

		End Set
	End Property

	Private _InformationMessage As String
	Public Property InformationMessage() As String
		Get
			Return (_InformationMessage)
		End Get
		Set(ByVal Value As String)
			_InformationMessage = Value
		End Set
	End Property

	''' <summary>
	''' DeleteClientData adds one for each call in which at least one deletion step reported
	''' success.
	''' </summary>
	Private _DeleteCount As Integer
	Public Property DeleteCount() As Integer
		Get
			Return _DeleteCount
		End Get
		Set(ByVal Value As Integer)
			_DeleteCount = Value
		End Set
	End Property


#Region " Constructors "
	''' <summary>
	''' Setup order is: debug flag, then the country table, then the user list, then the timesheet
	''' manager, then the reports path. Registry.GetValue returns "C:" when the ReportPath value is
	''' absent under an existing key.
	''' </summary>
	Public Sub New()
		Try
			PMDebug = False
			Utility.setCountryTable()
			Utility.getAllusers()
			fTimesheetManager = New TimesheetCoordinator
			ReportsPath = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\VB and VBA Program Settings\CM+\Paths", "ReportPath", "C:")

		Catch ex As Exception
			Throw ex
		End Try
	End Sub


	''' <summary>
	''' Same setup as the parameterless constructor, except that the caller chooses the debug flag.
	''' </summary>
	Public Sub New(ByVal bDebug As Boolean)
		Try
			PMDebug = bDebug
			Utility.setCountryTable()
			Utility.getAllusers()
			fTimesheetManager = New TimesheetCoordinator
			ReportsPath = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\VB and VBA Program Settings\CM+\Paths", "ReportPath", "C:")
		Catch ex As Exception
			Throw ex
		End Try
	End Sub

	''' <summary>
	''' Same setup as the other constructors. When bNationality is true, the nationality table is
	''' also loaded, after everything else has been set.
	''' </summary>
	Public Sub New(ByVal bDebug As Boolean, ByVal bNationality As Boolean)
		Try
			PMDebug = bDebug
			Utility.setCountryTable()
			Utility.getAllusers()
			fTimesheetManager = New TimesheetCoordinator
			ReportsPath = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\VB and VBA Program Settings\CM+\Paths", "ReportPath", "C:")
			If bNationality Then
				Utility.SetNationalityTable()
			End If
		Catch ex As Exception
			Throw ex
		End Try
	End Sub
#End Region

	''' <summary>
	''' Loads the assigned users first and then the timesheet settings, both through ClsUser; any
	''' exception goes back to the caller.
	''' </summary>
	Public Sub setUserDetails()
		Try
			ClsUser.setAssignedUsers()
			ClsUser.setTimesheetSettings()
		Catch ex As Exception
			Throw ex
		End Try
	End Sub

#Region " Timesheet Management "
	''' <summary>
	''' The members of this region pass their arguments straight to fTimesheetManager and return its
	''' result unchanged.
	''' </summary>
	Public Sub UpdateCMTimesheets()
		fTimesheetManager.UpdateCMTimesheets()
	End Sub
	Public Function GetTimesheetDescriptions(ByVal sCode As String) As List(Of clsTimesheetUserDescription)
		Return fTimesheetManager.GetTimesheetUserDescriptions(sCode)
	End Function
	Public Function getTimesheetSummary2(ByVal sStaffCode As String, ByVal iYear As Integer) As List(Of TimesheetSummaryReport)
		Return fTimesheetManager.getTimesheetSummary(sStaffCode, iYear)
	End Function

	Public Function getTimesheetObjects(ByVal dtStart As Date, ByVal dtEnd As Date) As List(Of Timesheet)
		Return fTimesheetManager.GetTimesheetObjects(dtStart, dtEnd)
	End Function


	''' <summary>
	''' Processes a list of timesheets
	''' </summary>
	''' <param name="lstTimesheets">
	''' List(Of timesheet)
	''' </param>
	''' <returns>
	''' Dictionary(Of String, String)
	''' </returns>
	Public Function processTimesheets(ByVal lstTimesheets As List(Of Timesheet), ByVal sUser As String, ByVal dt1 As Date, ByVal dt2 As Date) As Dictionary(Of String, String)
		Return fTimesheetManager.ProcessTimesheets(lstTimesheets, sUser, dt1, dt2)

	End Function

	Public Function ProcessDailyTimesheets(ByVal lstTimesheets As List(Of Timesheet), ByVal sUser As String, ByVal dt1 As Date, ByVal dt2 As Date) As WeeklySummaryReport
		Return fTimesheetManager.ProcessDailyTimesheets(lstTimesheets, sUser, dt1, dt2)

	End Function

	Public Function getTimesheetAmount(ByVal tSheet As Timesheet) As Double

		Return fTimesheetManager.GetTimesheetAmount(tSheet)

	End Function

	Public Function deleteTimesheet(ByVal tsheet As Timesheet) As Integer
		Return fTimesheetManager.DeleteTimesheet(tsheet)
	End Function

	Public Function modifyTimesheet(ByVal tsheet As Timesheet) As Integer
		Return fTimesheetManager.ModifyTimesheet(tsheet)
	End Function

	Public Function AddTimesheet(ByVal oTimesheet As Timesheet) As Long

		Return fTimesheetManager.AddTimesheet(oTimesheet)

	End Function

	Public Sub updateTimesheetUnits(ByVal oTimesheet As Timesheet)
		fTimesheetManager.UpdateTimesheetUnits(oTimesheet)
	End Sub

	Public Sub updateTimeSheetTotalTime(ByVal oTimesheet As Timesheet)
		fTimesheetManager.updateTimesheetTotalTime(oTimesheet)
	End Sub

	Public Sub updateTimesheetUnits(ByVal sValue As String, ByVal sField As String)
	End Sub

	''' <summary>
	''' Midnight of the default Date serves as the "not supplied" marker for both custom dates. When
	''' the week is 0 and both dates equal that marker, the short overload is used. Otherwise all
	''' five values go to the full overload, so iWeek = 3 with no dates still takes the long path.
	''' </summary>
	Public Function createNewTimesheet(ByVal aType As Char, ByVal sUserCode As String, Optional ByVal iWeek As Integer = 0, Optional ByVal CustomStartDate As Date = #12:00:00 AM#, Optional ByVal CustomEndDate As Date = #12:00:00 AM#) As Timesheet

		If iWeek = 0 AndAlso CustomStartDate = #12:00:00 AM# AndAlso CustomEndDate = #12:00:00 AM# Then
			Return fTimesheetManager.CreateNewTimesheet(aType, sUserCode)
		Else
			Return fTimesheetManager.CreateNewTimesheet(aType, sUserCode, iWeek, CustomStartDate, CustomEndDate)
		End If

	End Function

	Public Sub setTimesheetColumns()
		' This is the only forwarding member here that checks that the timesheet manager exists
		' before calling it.
		If Not fTimesheetManager Is Nothing Then fTimesheetManager.setTimesheetColumns()
	End Sub

	Public Function GetTimesheetAnnualDates(ByVal iYear As Integer, Optional ByVal bDebug As Boolean = False) As List(Of Date)
		Return fTimesheetManager.GetTimesheetAnnualDates(iYear, bDebug)
	End Function

	''' <summary>
	''' Both branches make the same call, so an empty job code reaches the timesheet manager
	''' unchanged.
	''' </summary>
	Public Sub updateNewTimesheetWithClientDetails(ByVal iClientNo As Integer, ByVal sClientID As String, ByVal sClientName As String, Optional ByVal sJobCode As String = "")
		If sJobCode = "" Then
			fTimesheetManager.UpdateNewTimesheetWithClientDetails(iClientNo, sClientID, sClientName, sJobCode)
		Else
			fTimesheetManager.UpdateNewTimesheetWithClientDetails(iClientNo, sClientID, sClientName, sJobCode)
		End If

	End Sub

	''' <summary>
	''' iYear has no declared type, so it arrives as Object and is passed on as such.
	''' </summary>
	Public Function setTimesheetWeeksAndDatesII(ByVal iYear) As Dictionary(Of String, List(Of Date))
		Return fTimesheetManager.setTimesheetWeeksAndDatesII(iYear)
	End Function
	Public Function setTimesheetWeeksAndDatesIII(ByVal iYear) As Dictionary(Of String, List(Of Date))
		Return fTimesheetManager.setTimesheetWeeksAndDatesIII(iYear)
	End Function

	Public Function getUserTimesheetSetting() As TimesheetSetting

		Return fTimesheetManager.GetUserTimesheetSetting()

	End Function

	Public Sub SaveUserTimesheetSetting()

		fTimesheetManager.SaveUserTimesheetSetting()

	End Sub

	Public Sub UpdateUserTimesheetSetting(ByVal sCode, ByVal dt1, ByVal dt2)

		fTimesheetManager.UpdateUserTimesheetSetting(sCode, dt1, dt2)

	End Sub

	Public Sub setPreviousTimesheet(ByVal tsheet As ClientManager_BLL.Timesheet)
		fTimesheetManager.SetPreviousTimesheet(tsheet)
	End Sub

	''' <summary>
	''' Builds a DataSet from three tables in this order: CLIENTSTORE, TIMESHEETBUILDUP, SYS_USER.
	''' Consumers can rely on that order for the table indexes.
	''' </summary>
	Public Function CreateWeeklyTimesheetDataSet() As DataSet

		Dim oDataSet As DataSet = New DataSet
		Dim oDataTable As DataTable = Dac.ExecDataReader("SELECT * FROM CLIENTSTORE", False)
		oDataSet.Tables.Add(oDataTable)
		oDataTable = Dac.ExecDataTable("SELECT * FROM TIMESHEETBUILDUP")
		oDataSet.Tables.Add(oDataTable)
		oDataTable = Dac.ExecDataTable("SELECT * FROM SYS_USER")
		oDataSet.Tables.Add(oDataTable)
		Return oDataSet
	End Function

	''' <summary>
	''' No return type is declared, so whatever the timesheet manager returns comes back as Object.
	''' </summary>
	Public Function CheckIfCodeIsUsedInTimesheets(ByVal sCode As String)
		Return fTimesheetManager.CheckIfCodeIsUsedInTimesheets(sCode)
	End Function

	Public Function ModifyTimesheetsStatus(ByVal sCode As String, ByVal calStart As Date, ByVal calEnd As Date, ByVal bValue As Boolean) As Integer
		fTimesheetManager.ModifyTimesheetsStatus(sCode, calStart, calEnd, bValue)
	End Function

	''' <summary>
	''' Reads the serviceitems table directly, one Service per row. A NULL column leaves that
	''' property at its default value instead of raising a cast error.
	''' </summary>
	Public Function getServiceItems() As List(Of Service)
		Dim alst As New List(Of Service)
		Dim servItm As Service
		Dim iDataReader As IDataReader = Dac.ExecReader("SELECT * FROM serviceitems ")
		Do While iDataReader.Read

			servItm = New Service
			If Not IsDBNull(iDataReader("fixedamount")) Then servItm.FixedAmount = CType(iDataReader("fixedamount"), Double)
			If Not IsDBNull(iDataReader("fixedcost")) Then servItm.FixedCost = CType(iDataReader("fixedcost"), Boolean)
			If Not IsDBNull(iDataReader("lanviria")) Then servItm.Lanviria = CType(iDataReader("lanviria"), Boolean)
			If Not IsDBNull(iDataReader("refno")) Then servItm.Refno = CType(iDataReader("refno"), Long)
			If Not IsDBNull(iDataReader("serviceheader")) Then servItm.ServiceHeader = CType(iDataReader("serviceheader"), Long)
			If Not IsDBNull(iDataReader("servicename")) Then servItm.ServiceName = CType(iDataReader("servicename"), String)
			If Not IsDBNull(iDataReader("type")) Then servItm.ServiceType = CType(iDataReader("type"), Long)
			If Not IsDBNull(iDataReader("year")) Then servItm.Year = CType(iDataReader("year"), Long)

			alst.Add(servItm)

		Loop
		Return alst
	End Function

	''' <summary>
	''' Takes the names from the timesheet manager's own service-item list, not from the query in
	''' getServiceItems, and keeps that list's order.
	''' </summary>
	Public Function getServiceNames() As List(Of String)
		Dim alst As New List(Of String)

		For Each sItem In fTimesheetManager.ListOfServiceItems
			alst.Add(sItem.ServiceName)
		Next

		Return alst
	End Function

	Public Function GetNonChargeableTypes() As Dictionary(Of String, String)
		Return Utility.GetNonChargeableTypes()
	End Function

	Public Function GetDisbursementTypes() As Dictionary(Of String, String)
		Return Utility.GetDisbursementTypes
	End Function


#End Region

#Region " Client Management "


	''' <summary>
	''' Builds the client from its reference number and fills its details from the current
	''' service-item list.
	''' </summary>
	Private Function createClient(ByVal iNumber As Long) As clsClient

		'&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&
		'&       THIS FUNCTION IS FOR INTERNAL USE ONLY
		'&       AND DOES NOT SHOW US THE DATA PROTECTION 
		'&       PAGE.SO SHOWN TO USER IS FUNCTION
		'&       FindClientFromId(ByVal sClientID As String)
		'&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&&

		Dim clientColl As New clsClient(iNumber)

		clientColl.setDetails(ListOfServiceItems)

		Return clientColl

	End Function

	''' <summary>
	''' The exception from Search is caught only to be thrown again to the caller.
	''' </summary>
	Public Function FindClientFromId(ByVal sClientID As String) As clsClient
		Try
			Return Search.FindClientFromId(sClientID)

		Catch ex As Exception
			Throw ex
		End Try

	End Function

	Public Function FindClientFromName(ByVal sName As String) As Boolean

		Return Search.FindClientFromName(sName)

	End Function
	Public Function FindClientFromForenameAndSurname(ByVal sForeName As String, ByVal sSurname As String) As Boolean

		Return Search.FindClientFromForenameAndSurname(sForeName, sSurname)

	End Function
	Public Function FindClientFromSurname(ByVal sSurname As String) As Boolean

		Return Search.FindClientFromSurname(sSurname)

	End Function


#End Region

	''' <summary>
	''' MAX over the whole table returns a single row, so the loop body runs at most once.
	''' </summary>
	Public Function getLatestTimesheetRefno() As Long
		Dim sSql As String
		Dim lLastRefno As Long
		Dim idr As IDataReader
		sSql = "SELECT max(refno) AS lastrefno FROM timesheetbuildup "
		idr = Dac.ExecReader(sSql)
		Do While idr.Read
			lLastRefno = CType(idr("lastrefno"), Long)
		Loop
		Return lLastRefno
	End Function

	Public Function getWeeks() As List(Of String)
		Return Utility.getWeeks
	End Function

	''' <summary>
	''' Scans the week dictionary in enumeration order. Item 0 of each value is the week's start and
	''' item 1 its end. The first test compares dtToday including its time of day; the second uses
	''' only its date. The week index is 0 when nothing matches, and a later matching week replaces
	''' an earlier one.
	''' </summary>
	Public Function getWeekNumber(ByVal dtToday As Date) As Integer

		' Resets the working week to fixed placeholder dates, so a date in no week leaves only
		' placeholders behind.
		fWorkingWeek = {#1/1/2014#, #1/1/2014#, #1/1/2014#, #1/1/2014#, #1/1/2014#}
		Dim iWeek As Integer
		For I As Integer = 0 To TimesheetWeeksAndDates.Values.Count - 1
			Dim alistDates As List(Of Date) = CType(TimesheetWeeksAndDates.Values(I), List(Of Date))
			' For example, with a Monday start and a Friday end, a Wednesday matches. The array
			' then holds Monday, Tuesday, Wednesday, Thursday and the stored Friday.
			If dtToday >= alistDates(0) And dtToday.Date <= alistDates(1) Then
				iWeek = I
				fWorkingWeek(0) = alistDates(0)
				fWorkingWeek(1) = DateAdd("d", 1, alistDates(0))
				fWorkingWeek(2) = DateAdd("d", 2, alistDates(0))
				fWorkingWeek(3) = DateAdd("d", 3, alistDates(0))
				fWorkingWeek(4) = alistDates(1)
			End If
		Next
		Return iWeek

	End Function

	Public Function getStartDateOFWeek(ByVal dtToday As Date) As Date
		Return Utility.GetStartOfWeek(dtToday)
	End Function

	Public Function GetlastDayOfWeek(ByVal dtToday As Date) As Date
		Return Utility.GetlastDayOfWeek(dtToday)
	End Function

#Region " Client Manipulation "

	''' <summary>
	''' Both overloads return the service items a client uses. This one takes the client reference,
	''' the other takes a timesheet's ClientNo.
	''' </summary>
	Public Function getClientJobCodes(ByVal lRefno As Long) As List(Of clsServiceItem)
		Return clsServiceManager.GetServiceItemListUsedByClient(lRefno)
	End Function

	Public Function getClientJobCodes(ByVal oTimesheet As Timesheet) As List(Of clsServiceItem)

		Return clsServiceManager.GetServiceItemListUsedByClient(oTimesheet.ClientNo)

	End Function

	''' <summary>
	''' Runs each deletion step (SA100, SA800, trusts, P11D, CT600, AP, archive) in its own Try, so
	''' one failure does not stop the rest; failure text is appended to ErrorMessage. Returns True,
	''' and adds one to DeleteCount, when any step reported success.
	''' </summary>
	Public Function DeleteClientData(ByVal lRefno As Long, ByVal sGUID As String, ByVal sType As String, ByVal sName As String, ByVal dtFrom As Date, Optional ByVal bDelClient As Boolean = False) As Boolean

		Dim oClientArch As New clsArchive
		Dim oProgramTax As New clsProgramTAX
		Dim oProgramP11D As New clsProgramP11D
		Dim oProgramCT As New clsProgramCT
		Dim oProgramAP As New clsProgramAP

		Dim bOk0012 As Boolean
		Dim bOk0085 As Boolean
		Dim bOk0800 As Boolean
		Dim bOkP11D As Boolean
		Dim bOkCT As Boolean
		Dim bOkAP As Boolean
		Dim bDelClientData As Boolean
		Dim bDelClientNode As Boolean
		Dim bResult As Boolean
		Dim dt As Date

		' A full client delete uses a cut-off five years after today, which covers all existing
		' dated data. Otherwise the given date is moved to noon: 10:30 on a day becomes 12:00 that
		' same day.
		If bDelClient Then
			dt = Now
			dt = dt.Date
			dtFrom = dt.AddYears(5)
		Else
			dt = dtFrom.Date
			dtFrom = dt.AddHours(12)
		End If

		oClientArch.lClientRefno = lRefno
		oClientArch.sRepID = sGUID
		oClientArch.sType = sType
		oClientArch.sClientName = sName

		' Replaced at each call, so it holds only this client's information.
		InformationMessage = "Information for " & sName & vbCrLf

		Try
			bOk0012 = oProgramTax.DeleteTax(lRefno, "SA100", dtFrom, bDelClient)
			' Only the SA100 step's information text is collected; the other steps add nothing
			' here.
			If oProgramTax.InformationMessage.Length > 0 Then InformationMessage &= oProgramTax.InformationMessage
		Catch ex As Exception
			ErrorMessage = ErrorMessage & ex.Message
		End Try
		Try
			bOk0085 = oProgramTax.DeleteTax(lRefno, "SA800", dtFrom, bDelClient)
		Catch ex As Exception
			ErrorMessage = ErrorMessage & ex.Message
		End Try
		Try
			bOk0800 = oProgramTax.DeleteTrusts(lRefno, dtFrom, bDelClient)

		Catch ex As Exception
			ErrorMessage = ErrorMessage & ex.Message
		End Try
		Try
			bOkP11D = oProgramP11D.DeleteP11D(lRefno, dtFrom)
		Catch ex As Exception
			ErrorMessage = ErrorMessage & ex.Message
		End Try
		Try
			bOkCT = oProgramCT.DeleteCT600(lRefno, dtFrom, bDelClient)
		Catch ex As Exception
			ErrorMessage = ErrorMessage & ex.Message
		End Try
		Try
			bOkAP = oProgramAP.DeleteAP(lRefno, dtFrom)
		Catch ex As Exception
			ErrorMessage = ErrorMessage & ex.Message
		End Try


		Try

			Try
				bDelClientData = oClientArch.DeleteClientDataFrom(dtFrom, bDelClient)

			Catch ex As Exception
				ErrorMessage = ErrorMessage & ex.Message
			End Try
			' The client record itself is removed only on a full delete, and only after its dated
			' data has been deleted.
			If bDelClient Then
				Try
					bDelClientNode = oClientArch.DeleteClient()
				Catch ex As Exception
					ErrorMessage = ErrorMessage & ex.Message
				End Try
			End If


			' Any single successful step counts the whole call as a success.
			If bOk0012 Or bOk0085 Or bOk0800 Or bOkP11D Or bOkCT Or bOkAP Or bDelClientData Or bDelClientNode Then
				bResult = True
				DeleteCount += 1
			End If

		Catch ex As Exception
			Throw ex

		End Try
		Return bResult

	End Function

#End Region

#Region " Invoice Management "

	''' <summary>
	''' Reads the BILLING stamp that CreateNewInvoiceHeader and CreatInvoice write. With several
	''' rows, the last row read wins, and a NULL stamp becomes midnight of the default Date.
	''' </summary>
	Public Function GetLastBilledTimestamp() As Date

		Dim dtLastBilledDate As Date
		Dim dtExecReader As DataTable = Dac.ExecDataReader("SELECT BILLING FROM SYS_TIMESTAMPS", False)

		If dtExecReader.Rows.Count > 0 Then

			For Each oRow As DataRow In dtExecReader.Rows

				dtLastBilledDate = GlobalFunctions.NzDate(oRow("billing"), #12:00:00 AM#)
			Next
		Else

			' With no rows, the text becomes 1 January 1900 whether the culture reads day or month
			' first.
			dtLastBilledDate = "01/01/1900"

		End If

		Return (dtLastBilledDate)

	End Function

	Public Function getSuspendedBills() As List(Of Invoice)
		Return ClsUser.getSuspendedBills
	End Function

	Public Sub DeleteSuspendedBills()
		ClsUser.DeleteSuspendedBills()
	End Sub

	Public Sub SuspendBills(ByVal lstBills As List(Of Invoice))
		ClsUser.SuspendBills(lstBills)
	End Sub

	''' <returns>Decimal</returns>
	''' <remarks>
	''' The function returns a PROFIT value, not a percentage value
	''' </remarks>
	Public Function RecalcProfit(ByVal dcBill As Decimal, ByVal dcInt As Decimal, ByVal dcTot As Decimal) As Decimal
		Return ((dcBill + dcInt) - dcTot)
	End Function

	''' <summary>
	''' Reads StartNumber without advancing it and pads it to six digits: 42 gives "000042". A
	''' longer number such as 1234567 keeps all seven digits.
	''' </summary>
	Public Function GetNextBillNumber() As String

		Dim oInvPrefs As clsInvoicePreference = clsOptionsManager.GetInvoicePreferences

		Return Format(oInvPrefs.StartNumber, "000000")

	End Function

	''' <summary>
	''' Returns the current StartNumber and stores StartNumber plus NumberIncrement for the next
	''' call. With 42 and 1, it returns "000042" and leaves 43 in the table. With no row, it returns
	''' "000000" and the UPDATE changes nothing.
	''' </summary>
	Public Function setNextInvoiceNumber() As String

		Dim iReturnNumber As Long
		Dim iUpdateNumber As Long
		Dim idr As IDataReader
		Dim sReturnString As String = "000000"
		Dim sSql As String = "Select StartNumber,NumberIncrement from InvoicePreferences"

		Try
			idr = Dac.ExecReader(sSql)

			Do While idr.Read
				iReturnNumber = idr("startnumber")
				iUpdateNumber = idr("startnumber") + idr("numberincrement")
				sReturnString = iReturnNumber
			Loop

			sSql = "UPDATE InvoicePreferences SET startnumber = " & iUpdateNumber
			Dac.ExecNonQuery(sSql)
			sReturnString = Format(iReturnNumber, "000000")

		Catch ex As Exception
			Throw ex
		Finally
			' idr stays Nothing when ExecReader itself threw, hence the check before closing.
			If Not idr Is Nothing Then idr.Close()
		End Try
		Return sReturnString

	End Function

	''' <summary>
	''' The parameters are added in the same order as the placeholders in the VALUES list. After the
	''' insert, the BILLING stamp is set to now, which is what GetLastBilledTimestamp later returns.
	''' </summary>
	Public Function CreateNewInvoiceHeader(ByVal oInvoice As Invoice) As Long
		Dim parms(7) As System.Data.Common.DbParameter
		Dim lNewInvoiceHeader As Long = 0
		Try
			parms(0) = Dac.Parameter("@INVNO", oInvoice.InvoiceNumber)
			parms(1) = Dac.Parameter("@INVCLIENTREF", oInvoice.ClientRef)
			parms(2) = Dac.Parameter("@INVSTAFF", oInvoice.Staff)
			parms(3) = Dac.Parameter("@INVDATE", oInvoice.InvoiceDate)
			parms(4) = Dac.Parameter("@INVFBILL", oInvoice.FinalBill)
			parms(5) = Dac.Parameter("@INVTOTTIME", oInvoice.TimesheetTotal)
			parms(6) = Dac.Parameter("@INVINT", oInvoice.InterimBill)
			parms(7) = Dac.Parameter("@INVNARR", oInvoice.Narrative)

			lNewInvoiceHeader = Dac.ExecNonQueryParam("Insert INTO InvoiceHeader (invoiceref, clientrefno, staff, datecreated, finalbill, totaltimesheet, interimtotal, narrative) VALUES(@INVNO, @INVCLIENTREF, @INVSTAFF, @INVDATE, @INVFBILL, @INVTOTTIME, @INVINT, @INVNARR)", parms)
			Dim dtNow As String = Now.ToString
			Dac.ExecScalar("UPDATE SYS_TIMESTAMPS SET BILLING = CDate('" & dtNow & "') ")

		Catch ex As Exception

			Throw ex

		End Try

		Return lNewInvoiceHeader
	End Function

	''' <summary>
	''' The client reference arrives as Object and is converted with CLng before it goes into the
	''' SQL. Invoices with InvoiceFinalID 0 are interim invoices not yet attached to a final header.
	''' </summary>
	Public Function DoInterimInvoicesExist(ByVal lClientRef) As Boolean

		Dim idrReader As IDataReader
		Dim bResult As Boolean
		Dim lCount As Integer
		Dim sSql As String = "Select count(*) as num from Invoices where InvoiceFinalID=0 and ClientRefno=" & CLng(lClientRef)

		Try

			idrReader = Dac.ExecReader(sSql)

			Do While (idrReader.Read)
				lCount = CType(idrReader("num"), Integer)
			Loop
			If lCount > 0 Then bResult = True

		Catch ex As Exception
			Throw ex
		End Try
		Return bResult

	End Function

	''' <summary>
	''' The placeholders fill the columns by position. InvoiceNumber goes into InvoiceRef,
	''' InvoiceRef into InvoiceFinalID, and InterimBill, FinalBill, TimesheetTotal, Final and
	''' Narrative follow in the listed order. The BILLING stamp is then set to now.
	''' </summary>
	Public Function CreatInvoice(ByVal oInvoice As Invoice) As Long

		Dim lResult As Long = 0
		Dim sbInvoiceCreate As New System.Text.StringBuilder
		Dim parms(9) As System.Data.Common.DbParameter

		Try

			parms(0) = Dac.Parameter("@INVNO", oInvoice.InvoiceNumber)
			parms(1) = Dac.Parameter("@INVREF", oInvoice.InvoiceRef)
			parms(2) = Dac.Parameter("@INVCLIENTREF", oInvoice.ClientRef)
			parms(3) = Dac.Parameter("@INVSTAFF", oInvoice.Staff)
			parms(4) = Dac.Parameter("@INVDATE", oInvoice.InvoiceDate)
			parms(5) = Dac.Parameter("@INVINT", oInvoice.InterimBill)
			parms(6) = Dac.Parameter("@INVFBILL", oInvoice.FinalBill)
			parms(7) = Dac.Parameter("@INVTOTTIME", oInvoice.TimesheetTotal)
			parms(8) = Dac.Parameter("@INVFINAL", oInvoice.Final)
			parms(9) = Dac.Parameter("@INVNARR", oInvoice.Narrative)

			sbInvoiceCreate.Append("Insert into Invoices (InvoiceRef,InvoiceFinalID, ClientRefno, Staff,DateCreated,InterimBill,FinalBill, TimesheetTotal,FinalInvoice,Narrative) VALUES (")
			sbInvoiceCreate.Append("@INVNO, @INVREF, @INVCLIENTREF, @INVSTAFF, @INVDATE, @INVINT, @INVFBILL, @INVTOTTIME,  @INVFINAL, @INVNARR)")
			lResult = Dac.ExecNonQueryParam(sbInvoiceCreate.ToString, parms)
			Dac.ExecScalar("UPDATE SYS_TIMESTAMPS SET BILLING = #" & Now.ToString & "#")

		Catch ex As Exception
			Throw ex
		End Try

		Return lResult

	End Function

	''' <summary>
	''' Attaches every outstanding interim invoice of the client to header lHeader. After this,
	''' DoInterimInvoicesExist, GetInterimBills and GetInterimTotals no longer see them.
	''' </summary>
	Public Function AssignFinalIdToInterim(ByVal lHeader As Long, ByVal lClient As Long) As Boolean

		Dim bResult As Boolean
		Dim sSql As String = "Update Invoices set InvoiceFinalID=" & lHeader & " where InvoiceFinalID=0 and ClientRefno=" & lClient

		Try
			Dac.ExecScalar(sSql)
		Catch ex As Exception
			Throw ex
		End Try

		Return bResult

	End Function

	''' <summary>
	''' Runs one UPDATE per timesheet, setting the bill reference and the billed flag. An empty list
	''' returns False. If one update throws, the updates already made stay in place and the
	''' exception goes to the caller.
	''' </summary>
	Public Function UpdateToBilledTimesheets(ByVal lstTimesheets As List(Of Timesheet), ByVal lBillNo As Long, ByVal bState As Boolean) As Boolean
		Dim bError As Boolean
		Dim sSql As String

		For Each oTimesheet In lstTimesheets

			sSql = "UPDATE timesheetbuildup SET billeref = " & lBillNo & ", billed = true WHERE refno = " & oTimesheet.Refno
			Try
				Dac.ExecNonQuery(sSql)
				bError = True
			Catch ex As Exception
				bError = False
				Throw ex
			End Try
		Next

		Return (bError)
	End Function

	''' <summary>
	''' First collects the associated client ids from LinkManagement. It then selects their
	''' chargeable, confirmed, unbilled timesheets with the given bill reference, skipping archived
	''' clients. Without any associates, the second query is not run and an empty list is returned.
	''' </summary>
	Public Function getAssociatedClientTimesheets(ByVal lRefNo As Long, ByVal lBillRefNo As Long) As List(Of Timesheet)
		Dim sSql As String
		Dim idr As IDataReader
		Dim lst As New List(Of Timesheet)
		Dim bHasAssociatedClients As Boolean
		Dim oTS As Timesheet
		Dim sbSql As New System.Text.StringBuilder

		sbSql.Append("Select Timesheetbuildup.*,LinkManagement.Descriptionofass from TimesheetBuildup,Linkmanagement,ClientStore where  linkmanagement.AssosiateClientID = timesheetbuildup.clientno and charge = true and confirm = true and Billed=false and billeref=" & lBillRefNo & " and timesheetbuildup.ClientNo  in (")

		sSql = "Select AssosiateClientID from LinkManagement where ClientNo = " & lRefNo
		Try
			idr = Dac.ExecReader(sSql)

			Do While idr.Read
				bHasAssociatedClients = True
				' Each id is followed by ", ". The closing "-1)" ends the list cleanly: ids 7 and
				' 9 give "IN (7, 9, -1)".
				sbSql.Append(idr("AssosiateClientID") & ", ")
			Loop
		Catch ex As Exception
			Throw ex
		End Try
		idr.Close()
		sbSql.Append("-1)")
		sbSql.Append(" AND ucase(clientstore.status)<>'ARCHIVED' AND Clientstore.Refno = Timesheetbuildup.Clientno")
		sSql = sbSql.ToString

		If bHasAssociatedClients Then

			Try

				idr = Dac.ExecReader(sSql)

				Do While idr.Read
					oTS = New Timesheet
					oTS.Refno = idr("Refno")
					oTS.ClientNo = idr("ClientNo")
					oTS.ClientID = idr("CLIENTID")
					oTS.StaffCode = idr("Staff")
					oTS.DateSheet = idr("DateSheet")
					oTS.Description = idr("Description")
					oTS.StartTime = idr("StartTime")
					oTS.EndTime = idr("Endtime")
					oTS.TotalTime = idr("TotalTime")
					oTS.JobCode = idr("JobCode")
					oTS.TotalAmount = idr("TotalAmount")
					oTS.Passed = idr("Confirm")
					oTS.Billed = idr("Billed")
					oTS.Units = CInt(idr("UNITS"))

					lst.Add(oTS)
				Loop

			Catch ex As Exception
				Throw ex
			End Try


		End If

		Return lst

	End Function

	''' <summary>
	''' Same filters as getAssociatedClientTimesheets, but for one client. NULL columns get
	''' defaults: "" for text, "Administrator" for staff, "00:00:00" for times and job code, 0.0 for
	''' the amount, and False for the flags.
	''' </summary>
	Public Function getUnbilledTimesheets(ByVal lRefno As Long, ByVal lBillRefno As Long) As List(Of Timesheet)
		Dim sbSql As New System.Text.StringBuilder
		sbSql.Append("Select Timesheetbuildup.*,name from TimesheetBuildup,ClientStore where charge = true and confirm = true and Billed=false and billeref=" & lBillRefno & " and ClientNo =" & lRefno)
		sbSql.Append(" AND ucase(clientstore.status)<>'ARCHIVED' AND Clientstore.Refno = Clientno")

		Dim sSql As String
		Dim idr As IDataReader
		Dim lst As New List(Of Timesheet)
		Dim oTS As Timesheet

		sSql = sbSql.ToString

		Try
			idr = Dac.ExecReader(sSql)

			Do While idr.Read
				oTS = New Timesheet
				oTS.Refno = idr("Refno")
				oTS.ClientNo = idr("ClientNo")
				oTS.ClientID = IIf(IsDBNull(idr("CLIENTID")), "", idr("CLIENTID"))
				oTS.ClientName = IIf(IsDBNull(idr("name")), "", idr("name"))
				oTS.StaffCode = IIf(IsDBNull(idr("Staff")), "Administrator", idr("Staff"))
				oTS.DateSheet = idr("DateSheet")
				oTS.Description = IIf(IsDBNull(idr("Description")), "", idr("Description"))
				oTS.StartTime = IIf(IsDBNull(idr("StartTime")), "00:00:00", idr("StartTime"))
				oTS.EndTime = IIf(IsDBNull(idr("Endtime")), "00:00:00", idr("Endtime"))
				oTS.TotalTime = IIf(IsDBNull(idr("TotalTime")), "00:00:00", idr("TotalTime"))
				oTS.JobCode = IIf(IsDBNull(idr("JobCode")), "00:00:00", idr("JobCode"))
				oTS.TotalAmount = IIf(IsDBNull(idr("TotalAmount")), 0.0, idr("TotalAmount"))
				oTS.Passed = IIf(IsDBNull(idr("Confirm")), False, idr("Confirm"))
				oTS.Billed = IIf(IsDBNull(idr("Billed")), False, idr("Billed"))
				' A NULL unit count becomes False, and CInt(False) is 0.
				oTS.Units = CInt(IIf(IsDBNull(idr("UNITS")), False, idr("UNITS")))

				lst.Add(oTS)
			Loop
		Catch ex As Exception
			Throw ex
		End Try


		Return lst

	End Function

	''' <summary>
	''' Lists the client's interim invoices (InvoiceFinalID 0) with the client's name and code. Each
	''' is marked as not final, and the reader is closed in Finally even when a row fails to
	''' convert.
	''' </summary>
	Public Function GetInterimBills(ByVal refno As Long) As List(Of Invoice)

		Dim idrReader As IDataReader = Dac.ExecReader("Select Clientstore.Name,Clientstore.ClientID,Invoices.* from Invoices,Clientstore where InvoiceFinalID = 0 AND ClientStore.Refno = Invoices.ClientRefno and Invoices.ClientRefno = " & refno)
		Dim oInvoice As Invoice
		Dim alstInvoices As New List(Of Invoice)

		Try
		Do While idrReader.Read

			oInvoice = New Invoice
			oInvoice.ClientRef = idrReader("clientrefno")
			oInvoice.ClientName = IIf(IsDBNull(idrReader("Name")), "", idrReader("name"))
			oInvoice.ClientCode = IIf(IsDBNull(idrReader("ClientID")), "", idrReader("clientid"))
			oInvoice.InvoiceNumber = IIf(IsDBNull(idrReader("InvoiceRef")), "", idrReader("invoiceref"))
			oInvoice.Staff = IIf(IsDBNull(idrReader("Staff")), "", idrReader("staff"))
			oInvoice.InterimBill = IIf(IsDBNull(idrReader("InterimBill")), 0.0, idrReader("interimbill"))
			oInvoice.TimesheetTotal = IIf(IsDBNull(idrReader("TimesheetTotal")), 0.0, idrReader("timesheettotal"))
			oInvoice.Final = False
			oInvoice.Narrative = IIf(IsDBNull(idrReader("Narrative")), "", idrReader("narrative"))
			oInvoice.InvoiceDate = idrReader("DateCreated")

			alstInvoices.Add(oInvoice)

		Loop
		Finally
			idrReader.Close()
		End Try

		Return alstInvoices

	End Function

	''' <summary>
	''' An aggregate query always yields one row, so the result is True whenever the query runs. A
	''' client with no outstanding interim invoices gets NULL sums, which NzDouble turns into 0.0
	''' for both totals.
	''' </summary>
	Public Function GetInterimTotals(ByVal refno As Long) As Boolean


		Dim sbSql As New System.Text.StringBuilder
		sbSql.Append("Select sum(InterimBill) as SumInterimBill, sum(TimesheetTotal) as SumTotalTimesheet from invoices where ")
		sbSql.Append(" ClientRefno=" & refno & " AND FinalInvoice=false and InvoiceFinalID=0 and FinalInvoice=false")
		Dim sSQL As String = sbSql.ToString
		Dim iDataReader As IDataReader = Nothing

		Dim bResult As Boolean
		Try
			iDataReader = Dac.ExecReader(sSQL)

			Do While iDataReader.Read
				fTotalBill = GlobalFunctions.NzDouble(iDataReader("SumInterimbill"), 0.0)
				fTotalTimesheet = GlobalFunctions.NzDouble(iDataReader("sumtotaltimesheet"), 0.0)
				bResult = True
			Loop

		Catch ex As Exception
			Throw ex
		Finally
			If iDataReader IsNot Nothing Then iDataReader.Close()
		End Try
		Return bResult

	End Function

	''' <summary>
	''' Tags the row with the current user's code, so that DeleteFromInvoiceListingTable can later
	''' remove just that user's rows.
	''' </summary>
	Public Sub InsertIntoInvoiceListingTable(ByVal oInvoice As Invoice)

		Dim sbSql As New System.Text.StringBuilder
		Dim parms(9) As System.Data.Common.DbParameter

		Try

			parms(0) = Dac.Parameter("@INVREF", oInvoice.InvoiceRef)
			parms(1) = Dac.Parameter("@CLIENTREF", oInvoice.ClientRef)
			parms(2) = Dac.Parameter("@STAFFCODE", oInvoice.Staff)
			parms(3) = Dac.Parameter("@DATECREATED", oInvoice.InvoiceDate)
			parms(4) = Dac.Parameter("@FINALBILL", oInvoice.FinalBill)
			parms(5) = Dac.Parameter("@TSHEETS", oInvoice.TimesheetTotal)
			parms(6) = Dac.Parameter("@INTBILL", oInvoice.InterimBill)
			parms(7) = Dac.Parameter("@FINAL", oInvoice.Final)
			parms(8) = Dac.Parameter("@NARR", oInvoice.Narrative)
			parms(9) = Dac.Parameter("@USRCODE", ClsUser.sUserCode)

			sbSql.Append("INSERT INTO invoicelisting (invoiceref, clientrefno, staff, datecreated, finalbill, timesheettotal, interimbill, final, narrative, usercode) ")
			sbSql.Append("VALUES (@INVREF, @CLIENTREF, @STAFFCODE, @DATECREATED, @FINALBILL, @TSHEETS, @INTBILL, @FINAL, @NARR, @USRCODE)")
			Dim sSql As String = sbSql.ToString
			sbSql.Clear()
			Dac.ExecNonQueryParam(sSql, parms)

		Catch ex As Exception

			Throw ex

		End Try

	End Sub

	''' <summary>
	''' Inserts all invoices inside one transaction begun on Dac and committed after the last row.
	''' The builder is cleared each time so every row runs a single INSERT statement.
	''' </summary>
	Public Sub InsertIntoInvoiceListingTableListr(ByVal LstInvoice As List(Of Invoice))

		Dim sbSql As New System.Text.StringBuilder
		Dim parms(9) As System.Data.Common.DbParameter

		Dac.BeginTrans()

		Try
			For Each oInvoice In LstInvoice
				parms(0) = Dac.Parameter("@INVREF", oInvoice.InvoiceRef)
				parms(1) = Dac.Parameter("@CLIENTREF", oInvoice.ClientRef)
				parms(2) = Dac.Parameter("@STAFFCODE", oInvoice.Staff)
				parms(3) = Dac.Parameter("@DATECREATED", oInvoice.InvoiceDate)
				parms(4) = Dac.Parameter("@FINALBILL", oInvoice.FinalBill)
				parms(5) = Dac.Parameter("@TSHEETS", oInvoice.TimesheetTotal)
				parms(6) = Dac.Parameter("@INTBILL", oInvoice.InterimBill)
				parms(7) = Dac.Parameter("@FINAL", oInvoice.Final)
				parms(8) = Dac.Parameter("@NARR", oInvoice.Narrative)
				parms(9) = Dac.Parameter("@USRCODE", ClsUser.sUserCode)

				sbSql.Append("INSERT INTO invoicelisting (invoiceref, clientrefno, staff, datecreated, finalbill, timesheettotal, interimbill, final, narrative, usercode) ")
				sbSql.Append("VALUES (@INVREF, @CLIENTREF, @STAFFCODE, @DATECREATED, @FINALBILL, @TSHEETS, @INTBILL, @FINAL, @NARR, @USRCODE)")
				Dim sSql As String = sbSql.ToString
				sbSql.Clear()
				Dac.ExecNonQueryParam(sSql, parms)
			Next
			Dac.CommitTrans()
		Catch ex As Exception
			Throw ex
		End Try

	End Sub

	''' <summary>
	''' Single quotes in the user code are doubled before it is embedded in the SQL literal.
	''' </summary>
	Public Sub DeleteFromInvoiceListingTable(ByVal sUserCode As String)

		Dim sSql As String = "DELETE FROM InvoiceListing WHERE usercode = '" & Replace(sUserCode, "'", "''") & "'"
		Try
			Dim lResult As Long = Dac.ExecNonQuery(sSql)
		Catch ex As Exception
			Throw ex
		End Try

	End Sub

	''' <summary>
	''' Combines interim rows from Invoices (Final false) with final rows from InvoiceHeader (Final
	''' true). A UNION takes its column names from the first SELECT, so TimesheetTotal and
	''' InterimBill can be read for both kinds.
	''' </summary>
	Public Function GetInvoicesByRefNo(ByVal sUserCode As String, Optional ByVal dt1 As Date = #1/1/1900#, Optional ByVal dt2 As Date = #1/1/2999#) As List(Of Invoice)

		Dim sbSql As New System.Text.StringBuilder
		Dim alstInvoices As New List(Of Invoice)
		Dim oInvoice As Invoice
		Dim oDT As DataTable

		sbSql.Append("select InvoiceRef, ClientRefNo, Staff, DateCreated, FinalBill, TimesheetTotal, InterimBill, false as Final, Narrative from Invoices ")
		sbSql.Append("union all Select Invoiceref, Clientrefno , staff, DateCreated, FinalBill, TotalTimesheet, InterimTotal, true as Final, Narrative from InvoiceHeader ")
		sbSql.Append("where DateCreated between #" & Format(dt1, "long date") & " 00:00:00# AND #" & Format(dt2, "long date") & " 23:59:59# ")
		sbSql.Append("order by invoiceref, datecreated")

		oDT = Dac.ExecDataReader(sbSql.ToString, False)

		If oDT.Rows.Count > 0 Then

			For iRow As Integer = 0 To oDT.Rows.Count - 1

				oInvoice = New Invoice
				oInvoice.InvoiceRef = oDT.Rows(iRow).Item("invoiceref")
				oInvoice.ClientRef = IIf(IsDBNull(oDT.Rows(iRow).Item("clientrefno")), 0, oDT.Rows(iRow).Item("clientrefno"))
				oInvoice.Staff = IIf(IsDBNull(oDT.Rows(iRow).Item("staff")), "", oDT.Rows(iRow).Item("staff"))
				oInvoice.InvoiceDate = oDT.Rows(iRow).Item("datecreated")
				oInvoice.FinalBill = IIf(IsDBNull(oDT.Rows(iRow).Item("finalbill")), 0, oDT.Rows(iRow).Item("finalbill"))
				oInvoice.TimesheetTotal = IIf(IsDBNull(oDT.Rows(iRow).Item("timesheettotal")), 0, oDT.Rows(iRow).Item("timesheettotal"))
				oInvoice.InterimBill = IIf(IsDBNull(oDT.Rows(iRow).Item("interimbill")), 0, oDT.Rows(iRow).Item("interimbill"))
				' Final comes from the literal true or false in each SELECT, not from a stored
				' column.
				oInvoice.Final = CBool(oDT.Rows(iRow).Item("final"))
				oInvoice.Narrative = IIf(IsDBNull(oDT.Rows(iRow).Item("narrative")), "", oDT.Rows(iRow).Item("narrative"))

				alstInvoices.Add(oInvoice)

			Next

		End If

		Return alstInvoices

	End Function

	''' <summary>
	''' Removes only the current user's rows, doubling quotes in the user code. Returns whatever
	''' count Dac reports.
	''' </summary>
	Public Function ClearPrintTableForUser() As Long
		Dim sSql As String
		Dim lResult As Long
		sSql = "DELETE FROM PrintTable WHERE usercode = '" & Replace(ClsUser.sUserCode, "'", "''") & "' "
		Try
			lResult = Dac.ExecNonQuery(sSql)
		Catch ex As Exception
			Throw ex
		End Try

		Return lResult

	End Function

	''' <summary>
	''' Inserts one row per client for the current user inside one transaction. The count rises
	''' after each successful insert, so it equals lst.Count when all succeed.
	''' </summary>
	Public Function AddClientsToPrintTableForUser(ByVal lst As List(Of Long)) As Long
		Dim sbSql As New System.Text.StringBuilder
		Dim lResult As Long

		Dac.BeginTrans()
		For iLoop As Integer = 0 To lst.Count - 1
			Try
				Dim parms(1) As System.Data.Common.DbParameter
				parms(0) = Dac.Parameter("@ClientNO", lst(iLoop).ToString)
				parms(1) = Dac.Parameter("@Code", ClsUser.sUserCode)
				Dac.ExecNonQueryParamWithTrans("INSERT INTO PrintTable (clientno, usercode) VALUES (@ClientNO,@Code)", parms)
				lResult += 1
			Catch ex As Exception
				Throw ex
			End Try
		Next
		Dac.CommitTrans()
		Return lResult
	End Function
	''' <summary>
	''' Single-row form of AddClientsToPrintTableForUser, with the values embedded in the SQL and no
	''' transaction.
	''' </summary>
	Public Function AddClientToPrintTableForUser(ByVal lRefno As Long) As Long
		Dim sSql As String
		Dim lResult As Long
		sSql = "INSERT INTO PrintTable (clientno, usercode) VALUES (" & lRefno.ToString & ", '" & ClsUser.sUserCode.Replace("'", "''") & "') "
		Try
			lResult = Dac.ExecNonQuery(sSql)
		Catch ex As Exception
			Throw ex
		End Try
		Return lResult
	End Function

	''' <summary>
	''' Reads back the client numbers that the print-table methods stored for the current user.
	''' </summary>
	Public Function GetClientsFromPrintTableForUser() As List(Of Long)
		Dim alstClients As New List(Of Long)
		Dim sSql As String
		Dim iDR As IDataReader

		sSql = "SELECT clientno FROM PrintTable WHERE usercode = '" & ClsUser.sUserCode.Replace("'", "''") & "' "
		Try
			iDR = Dac.ExecReader(sSql)
			Do While iDR.Read
				alstClients.Add(iDR("clientno"))
			Loop
		Catch ex As Exception
			Throw ex
		End Try

		Return alstClients

	End Function

	''' <summary>
	''' Returns the ids linked to the client in LinkManagement. These are the same ids that
	''' getAssociatedClientTimesheets puts into its IN list.
	''' </summary>
	Public Function GetAssociatedClientIds(ByVal lRefno As Long) As List(Of Long)
		Dim alst As New List(Of Long)
		Dim sSql As String = ""
		Dim iDataReader As IDataReader
		sSql = "SELECT assosiateclientid FROM LinkManagement WHERE clientno = " & lRefno
		Try
			iDataReader = Dac.ExecReader(sSql)
			Do While iDataReader.Read
				alst.Add(iDataReader("assosiateclientid"))
			Loop
		Catch ex As Exception
			Throw ex
		End Try
		Return alst
	End Function

	''' <summary>
	''' Loads eleven tables into one DataSet. Each table is renamed before it is added, because a
	''' DataSet rejects two tables with the same name. Consumers look the tables up by these names.
	''' </summary>
	Public Function GetPMDataSet() As DataSet


		Dim ds As New DataSet
		Dim dt As New DataTable

		dt = Dac.ExecDataTable("Select * from TimesheetBuildUp")
		dt.TableName = "TIMESHEETBUILDUP"
		ds.Tables.Add(dt)
		dt = Dac.ExecDataTable("Select * from Clientstore")
		dt.TableName = "CLIENTSTORE"
		ds.Tables.Add(dt)
		dt = Dac.ExecDataTable("Select * from Contact")
		dt.TableName = "Contact"
		ds.Tables.Add(dt)
		dt = Dac.ExecDataTable("Select * from SYS_USER")
		dt.TableName = "SYS_USER"
		ds.Tables.Add(dt)
		dt = Dac.ExecDataTable("Select * from PrintTable")
		dt.TableName = "PRINTTABLE"
		ds.Tables.Add(dt)
		dt = Dac.ExecDataTable("Select * from Communications")
		dt.TableName = "Communications"
		ds.Tables.Add(dt)
		dt = Dac.ExecDataTable("Select * from Deadlines")
		dt.TableName = "Deadlines"
		ds.Tables.Add(dt)
		dt = Dac.ExecDataTable("Select * from InvoiceHeader")
		dt.TableName = "InvoiceHeader"
		ds.Tables.Add(dt)
		dt = Dac.ExecDataTable("Select * from Invoices")
		dt.TableName = "Invoices"
		ds.Tables.Add(dt)
		dt = Dac.ExecDataTable("Select * from Invoices")
		dt.TableName = "InvoiceListing"
		ds.Tables.Add(dt)
		dt = Dac.ExecDataTable("Select * from TimesheetDisbursements")
		dt.TableName = "TimesheetDisbursements"
		ds.Tables.Add(dt)

		Return ds

	End Function

#End Region

End Class
