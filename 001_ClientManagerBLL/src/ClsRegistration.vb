' Reads the product's registration from RegDetails and uses it to control company secretarial
' licences. GetRegistrationPeriod loads the shared fields (start and end date, active flag,
' licence count and trial flag) that isalicenceFree and the public isFirstFiledinCurrentRange
' depend on, and both call it when the instance is not yet active. A client uses a licence when
' its RegDateFirstFiled falls inside the period, so the check counts those dates and
' SetFilingDatetoCurrentdate stamps today's date to claim one. Database errors are shown in a
' message box and not passed on to the caller. isPMLicenceFree is a separate client-count check
' against a supplied limit.
Imports System.Data.SqlClient
Imports ClientManager_DAL
Imports DAC_DAL

Public Class ClsRegistration
#Region "Fields"

    ''' <summary>
    ''' Start and end dates are kept as short date strings and converted back with CDate wherever
    ''' they are compared. An empty string means no active registration.
    ''' </summary>
    Private _StartDate As String
    Private _EndDate As String
    Private _Bactive As Boolean
    Private _MaxNumber As Long
    Private _bTrial As Boolean
#End Region


#Region "Constructor"
    Public Sub New()

    End Sub
#End Region


#Region "Properties"
    Public ReadOnly Property StartDate() As String
        Get
            Return _StartDate
        End Get
    End Property
    Public ReadOnly Property bTrial() As Boolean
        Get
            Return _bTrial
        End Get
    End Property
    Public ReadOnly Property MaxNumber() As Long
        Get
            Return _MaxNumber
        End Get
    End Property
    Public ReadOnly Property EndDate() As String
        Get
            Return _EndDate
        End Get
    End Property
    Public ReadOnly Property Active() As Boolean
        Get
            Return _Bactive
        End Get
    End Property
#End Region

#Region "Functions that deal with the company secretarial - first filed application selections"

#Region "Properties Modifiers and Constructors"
    Private Enum licenceMode
        eNotValid
        eLicenceAlready
        eLicenceTaken
        elicenceUsed
        elicenceNotWanted
    End Enum
#End Region

    'Description: loads the start and end dates and the number of licences
    ' available for the current registration period of the product.
    ' Input variables: ProductID; the product whose registration is read
    Public Sub GetRegistrationPeriod(Optional ByVal ProductID As Long = 23)
        Dim dt As DataTable
        ' Only rows with a non-zero Active flag count, and only the first returned row is read.
        ' The default product value 23 is used when callers such as isalicenceFree pass no
        ' argument.
        Dim sSQL As String = String.Format("Select [ExpDate],[Number],[Serial],[RegDate] from RegDetails where Product = {0} and Active <> 0", ProductID)
        Try
            dt = Dac.ExecDataTable(sSQL)

            If dt.Rows.Count > 0 Then
                If Not IsDBNull(dt.Rows(0).Item("ExpDate")) Then
                    'take a year away from the expiry date
                    _StartDate = DateAdd("YYYY", -1, Convert.ToDateTime(dt.Rows(0).Item("ExpDate").ToShortDateString))
                    _EndDate = dt.Rows(0).Item("ExpDate")
                    _Bactive = True
                    If Not IsDBNull(dt.Rows(0).Item("Number")) Then
                        _MaxNumber = dt.Rows(0).Item("Number")
                    Else
                        _MaxNumber = 0
                    End If

                    'is this a trial serial?
                    If Not IsDBNull(dt.Rows(0).Item("Serial")) AndAlso dt.Rows(0).Item("Serial") = "Trial Code" Then
                        Me._bTrial = True
                    End If
                Else
                    ' A registration row with no expiry date is treated the same as having no
                    ' registration at all.
                    Me._bTrial = False
                    Me._Bactive = False
                    Me._MaxNumber = 0
                    Me._EndDate = ""
                    Me._StartDate = ""
                End If


                ' A registration date earlier than the derived start moves the start back to it.
                ' For example, a registration made eighteen months before expiry widens the period
                ' to the full eighteen months.
                If Not IsDBNull(dt.Rows(0).Item("RegDate")) AndAlso IsDate(dt.Rows(0).Item("RegDate")) Then
                    Dim dRegdate As Date = Convert.ToDateTime(dt.Rows(0).Item("RegDate").ToShortDateString)
                    If dRegdate < CDate(_StartDate) Then
                        _StartDate = Convert.ToDateTime(dRegdate).ToShortDateString
                    End If
                End If
            Else
                Me._bTrial = False
                Me._StartDate = ""
                Me._MaxNumber = 0
                Me._EndDate = ""
                Me._Bactive = False
            End If
        Catch ex As SqlException
            ' On a SqlException the fields keep their previous values and the caller is only shown
            ' the message.
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when the client may use company secretarial features. Registration is loaded
    ''' once if needed. A client already first-filed within the period passes without using a
    ''' licence. Otherwise, if a licence is free, the client's first-filed date is set to today,
    ''' which uses up one licence.
    ''' </summary>
    Public Function isalicenceFree(lRefno As Long) As Boolean
        Dim itotalUsed As Long
        If Not Me._Bactive Then Me.GetRegistrationPeriod()
        If Me._Bactive = True Then
            If isFirstFiledinCurrentRange(lRefno, Me._StartDate, Me._EndDate) Then
                Return True
            End If

            ' Used minus allowed gives the free count as a negative number. With 10 allowed and 7
            ' used the result is -3, which the prompt shows as 3 unused. With 10 used the result
            ' is 0 and the request is refused.
            itotalUsed = Me.GetNumberofUsedProductsinRange(_StartDate, _EndDate)
            itotalUsed = itotalUsed - Me._MaxNumber
            If itotalUsed < 0 Then
                ' Below 50 allowed licences the user must confirm each allocation. At 50 or more
                ' the licence is allocated without asking.
                If Me._MaxNumber < 50 Then
                    If MsgBox("This action will use a licence from your annual licence limit of " & Me._MaxNumber & ". You currently have " & Math.Abs(itotalUsed) & " unused licences. Do you want to continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Allocate Licence") = MsgBoxResult.Yes Then
                        SetFilingDatetoCurrentdate(lRefno, Me._StartDate, Me._EndDate)
                        Return True
                    Else
                        Return False
                    End If
                Else
                    SetFilingDatetoCurrentdate(lRefno, Me._StartDate, Me._EndDate)
                    Return True
                End If
            Else
                MsgBox("All your company secretarial licences has been used." & vbCrLf & "Please upgrade your licence.", MsgBoxStyle.Exclamation, "Upgraded licence required")
                Return False
            End If
        Else
            MsgBox("Your Company Secretarial is not registered." & vbCrLf & "Please register your software before proceeding.", MsgBoxStyle.Information, "No licence")
            Return False
        End If

    End Function
    ''' <summary>
    ''' Counts client rows whose first-filed date lies in the inclusive range. On a SqlException the
    ''' message is shown and the function returns 0, the Long default, which isalicenceFree then
    ''' treats as no licences used.
    ''' </summary>
    Private Function GetNumberofUsedProductsinRange(sStartDate As String, sEndDate As String) As Long
        Dim sSQL As String
        Dim dt As DataTable
        Dim params(1) As System.Data.Common.DbParameter
        params(0) = Dac.Parameter("@RegDateFirstFiledStart", sStartDate)
        params(1) = Dac.Parameter("@RegDateFirstFiledEnd", sEndDate)
        sSQL = "Select Count(ClientCompanyFieldID) as NoUsed from ClientCompanyFields where RegDateFirstFiled >= @RegDateFirstFiledStart and RegDateFirstFiled <= @RegDateFirstFiledEnd"
        Try
            dt = Dac.ExecuteDataTable(sSQL, params)
            If dt.Rows.Count > 0 Then
                If IsDBNull(dt.Rows(0).Item("NoUsed")) Then
                    Return 0
                Else
                    Return dt.Rows(0).Item("NoUsed")
                End If
            Else
                Return 0
            End If

        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Sets Active to 0 on every registration whose expiry date is before today's date, so
    ''' GetRegistrationPeriod no longer finds it.
    ''' </summary>
    Public Sub DisableexpiredCodes()
        Try
            Dim params(0) As System.Data.Common.DbParameter
            params(0) = Dac.Parameter("@ExpNow", Now.Date)
            Dac.ExecNonQueryParamnoscalar("Update RegDetails set active = 0 where ACTIVE <> 0 AND EXpdate < @ExpNow", params)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' True when this client already has a first-filed date inside the inclusive range. On a
    ''' SqlException it returns False, the Boolean default, so isalicenceFree carries on to the
    ''' licence count.
    ''' </summary>
    Private Function isFirstFiledinCurrentRange(lRefno As Long, sStartDate As String, sEndDate As String) As Boolean
        Try
            Dim dt As DataTable
            Dim params(2) As System.Data.Common.DbParameter
            params(0) = Dac.Parameter("@ClientRefno", lRefno)
            params(1) = Dac.Parameter("@RegDateFirstFiledStart", sStartDate)
            params(2) = Dac.Parameter("@RegDateFirstFiledEnd", sEndDate)
            dt = Dac.ExecuteDataTable("Select Count(ClientCompanyFieldID) as cNoUsed from ClientCompanyFields where ClientRefno = @ClientRefno and RegDateFirstFiled >=@RegDateFirstFiledStart and RegDateFirstFiled <= @RegDateFirstFiledEnd", params)
            If dt.Rows.Count > 0 Then
                If dt.Rows(0).Item("cNoUsed") > 0 Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Returns the client's first-filed date inside the current period as a string, or an empty
    ''' string when there is no active registration, no matching row, or an error.
    ''' </summary>
    Public Function isFirstFiledinCurrentRange(lRefno As Long) As String
        Dim eDate As Date
        If Me._Bactive = False Then
            Me.GetRegistrationPeriod()
            If Not Me._Bactive Then
                Return ""
            End If
        End If
        Try
            ' eDate still holds the default Date value at this point. The end date is only read
            ' from _EndDate inside the block.
            If IsDate(_StartDate) = True And IsDate(eDate) = True Then
                Dim dt As DataTable
                Dim sdate As Date = CDate(_StartDate)
                eDate = CDate(_EndDate)
                Dim params(2) As System.Data.Common.DbParameter
                params(0) = Dac.Parameter("@ClientRefno", lRefno)
                params(1) = Dac.Parameter("@RegDateFirstFiledStart", sdate)
                params(2) = Dac.Parameter("@RegDateFirstFiledEnd", eDate)
                dt = Dac.ExecuteDataTable("Select RegDateFirstFiled from ClientCompanyFields where ClientRefno = @ClientRefno and (RegDateFirstFiled >= @RegDateFirstFiledStart and RegDateFirstFiled <= @RegDateFirstFiledEnd)", params)
                If dt.Rows.Count > 0 Then
                    If Not IsDBNull(dt.Rows(0).Item("RegDateFirstFiled")) Then
                        ' When several rows match, only the first row's date is returned.
                        Return CStr(dt.Rows(0).Item("RegDateFirstFiled"))
                    Else
                        Return ""
                    End If
                Else
                    Return ""
                End If
            Else
                Return ""
            End If
        Catch ex As SqlException
            MsgBox(ex.Message)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Stamps today as the first-filed date on this client's rows whose date is Null or outside the
    ''' range. Rows already inside the period are left alone, so calling it again in the same period
    ''' changes nothing.
    ''' </summary>
    Private Sub SetFilingDatetoCurrentdate(lRefno As Long, sStartDate As String, sEndDate As String)
        Try
            Dim params(2) As System.Data.Common.DbParameter
            params(0) = Dac.Parameter("@RegDateFirstFiled", Now.Date)
            params(1) = Dac.Parameter("@RegDateFirstFiledStart", sStartDate)
            params(2) = Dac.Parameter("@RegDateFirstFiledEnd", sEndDate)
            Dac.ExecNonQueryParamnoscalar("UPDATE ClientCompanyFields SET ClientCompanyFields.RegDateFirstFiled = @RegDateFirstFiled WHERE (((ClientCompanyFields.[ClientRefno]) =" & lRefno & ") AND ((ClientCompanyFields.[RegDateFirstFiled])<@RegDateFirstFiledStart Or (ClientCompanyFields.[RegDateFirstFiled])> @RegDateFirstFiledEnd)) OR (((ClientCompanyFields.[ClientRefno])=" & lRefno & ") AND ((ClientCompanyFields.[RegDateFirstFiled]) Is Null));", params)
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Functions related to the PracticeManager licence"
    ''' <summary>
    ''' Allows a new client while the counted clients are strictly fewer than dmax. With dmax 100
    ''' and 100 counted clients it returns False, and with 99 it returns True. smessage is added to
    ''' the end of the refusal text.
    ''' </summary>
    Public Function isPMLicenceFree(dmax As Double, Optional smessage As String = "") As Boolean
        ' Any limit above 9999 is accepted at once, without a database query.
        If dmax > 9999 Then Return True

        ' Only main clients that are not archived, not invisible and not visible to client manager
        ' count toward the limit.
        Dim sSQL As String = "SELECT count(Refno) as imax FROM MAINCLIENT WHERE status <> 'archived' and invisible = false and visibletoclientmanager = false"

        Try
            Dim Imax As Long = Dac.ExecScalarvalue(sSQL)
            If dmax > Imax Then Return True

            MsgBox("You have reached your customer licence limit of " + dmax.ToString + ". Contact Lanviria for a licence upgrade." + smessage, MsgBoxStyle.Exclamation, "Registration")
            Return False

        Catch ex As Exception
            ' Any exception, including a failed query, returns False without showing a message.
            Return False
        End Try

    End Function
#End Region

End Class
