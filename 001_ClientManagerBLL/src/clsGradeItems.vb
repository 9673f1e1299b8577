' Builds a list of grade entries by running a query as soon as a clsGradeItems is constructed,
' with one entry per distinct combination of grade and charge-out rate date.
Option Explicit On

Imports ClientManager_DAL
Imports DAC_DAL

''' <summary>
''' Plain holder for one grade's Ref_No, name and one of its rate dates, with no validation or dirty
''' tracking.
''' </summary>
Public Class clsGradeItem
    Private m_RefNo As Long
    Private m_Name As String = String.Empty
    Private m_RateDate As DateTime? = Nothing

    Public Property RefNo() As Long
        Get
            Return m_RefNo
        End Get
        Set(ByVal value As Long)
            m_RefNo = value
        End Set
    End Property
    Public Property Name() As String
        Get
            Return m_Name
        End Get
        Set(ByVal value As String)
            m_Name = value
        End Set
    End Property
    Public Property RateDate() As Date?
        Get
            Return m_RateDate
        End Get
        Set(ByVal value As Date?)
            m_RateDate = value
        End Set
    End Property
End Class

Public Class clsGradeItems
    Public Property PopulatedList() As New List(Of clsGradeItem)

    Public Sub New()
        Dim SQL As New Text.StringBuilder
        With SQL
            .Append("SELECT Grade.[Ref_no], Grade.[grade_name], ChargeOutRate.rate_date ")
            ' The inner join leaves out grades that have no charge-out rates, and a grade with
            ' rates on three dates appears three times.
            .Append("FROM Grade INNER JOIN ChargeOutRate ON Grade.grade_id = ChargeOutRate.grade_id ")
            .Append("GROUP BY Grade.[Ref_no], Grade.[grade_name], ChargeOutRate.rate_date")
        End With

        Dim ListSize As Long
        Try
            Dim dt As DataTable = Dac.ExecDataTable(SQL.ToString)
            ListSize = dt.Rows.Count
            ' An empty result leaves PopulatedList empty rather than Nothing.
            If ListSize = 0 Then Exit Sub

            _PopulatedList.Capacity = CInt(ListSize)
            For Each DR As DataRow In dt.Rows
                Dim CGI As New clsGradeItem
                CGI.RefNo = CLng(IIf(DR.Item("Ref_no").Equals(DBNull.Value), 0, DR.Item("Ref_no")))
                CGI.Name = CStr(IIf(DR.Item("grade_name").Equals(DBNull.Value), String.Empty, DR.Item("grade_name")))
                ' A NULL rate date becomes Nothing, while NULL Ref_no and name become 0 and an
                ' empty string.
                CGI.RateDate = CType(IIf(DR.Item("Rate_Date").Equals(DBNull.Value), Nothing, DR.Item("Rate_Date")), Date?)
                _PopulatedList.Add(CGI)
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub
End Class
