' Keeps one ChargeOutRate row (name, amount, rate date and grade, keyed by Ref_No) in memory and
' writes it back. Setters mark the object dirty only on a real change outside a load. Save inserts
' when RefNo is 0 and updates otherwise, and skips the database when nothing changed. Clone copies
' a rate together with its key, while CopyFrom clears the key so the copy is inserted as a new
' rate. Used lives only in memory and is never loaded or saved.
Option Explicit On
Imports Microsoft.VisualBasic
Imports System.Text
Imports DAC_DAL.Dac
Imports System.Data.Common

Public Class clsChargeOutRate

   ' Private Variables

   Private m_RefNo As Long = 0
   Private m_Name As String = String.Empty
   Private m_Amount As Double = 0
   ''' <summary>
   ''' Starts as the default Date; InsertData and UpdateData write any value on or before 30
   ''' December 1899, this default included, as NULL.
   ''' </summary>
   Private m_RateDate As Date
   Private m_GradeID As Long = 0

   Private m_Dirty As Boolean = False
   Private m_Loading As Boolean = False
   ''' <summary>
   ''' Not tied to the database or to m_Dirty: its setter has no change check, and Clone and
   ''' CopyFrom do not copy it.
   ''' </summary>
   Private m_Used As Boolean = False

#Region "Public Properties"

   Public ReadOnly Property RefNo() As Long
      Get
         Return m_RefNo
      End Get
   End Property

   Public Property Name() As String
      Get
         Return m_Name
      End Get
      Set(ByVal Value As String)
         If m_Name <> Value Then
            m_Name = Value
            If m_Loading = False Then
               m_Dirty = True
            End If
         End If
      End Set
   End Property

   Public Property Amount() As Double
      Get
         Return m_Amount
      End Get
      Set(ByVal value As Double)
         If m_Amount <> value Then
            m_Amount = value
            If m_Loading = False Then
               m_Dirty = True
            End If
         End If
      End Set
   End Property


   Public Property RateDate() As Date
      Get
         Return m_RateDate
      End Get
      Set(ByVal value As Date)
         If m_RateDate <> value Then
            m_RateDate = value
            If m_Loading = False Then
               m_Dirty = True
            End If
         End If
      End Set
   End Property

   Public Property GradeID() As Long
      Get
         Return m_GradeID
      End Get
      Set(ByVal Value As Long)
         If m_GradeID <> Value Then
            m_GradeID = Value
            If (Not m_Loading) Then m_Dirty = True
         End If
      End Set
   End Property

   Public Property Used() As Boolean
      Get
         Return m_Used
      End Get
      Set(ByVal value As Boolean)
         m_Used = value
      End Set
   End Property

   Public ReadOnly Property Dirty() As Boolean
      Get
         Return m_Dirty
      End Get
   End Property

#End Region

#Region "Class Creation and Load"

   Public Sub New()

      ' Do Nothing

   End Sub

   ''' <summary>
   ''' The row needs Ref_No, Rate_Name, Amount, Rate_Date and Grade_ID columns; a missing one throws
   ''' out of the constructor because RowToClass rethrows.
   ''' </summary>
   Public Sub New(ByVal pDatarow As DataRow)

      If pDatarow Is Nothing = False Then
         If RowToClass(pDatarow) = True Then
            m_Dirty = False
         End If
      End If

   End Sub

   Public Function Load(ByVal pRefNo As Long) As Boolean

      Dim sqlSelect As String = String.Empty
      Dim myTable As DataTable
      Dim myRow As DataRow
      Dim success As Boolean = False

      m_Loading = True

      ' pRefNo is a Long formatted straight into the SQL text; for example 42 gives ... WHERE
      ' [Ref_No] = 42.
      sqlSelect = String.Format("SELECT [Ref_No], [rate_name], [Amount], [rate_date], [Grade_ID] FROM ChargeOutRate WHERE [Ref_No] = {0}", pRefNo)

      myTable = ExecDataTable(sqlSelect)

      If myTable.Rows.Count Then
         myRow = myTable.Rows(0)
         If RowToClass(myRow) = True Then
            m_Dirty = False
            success = True
         End If
      End If

      m_Loading = False

      Return success

   End Function

   ''' <summary>
   ''' Load selects rate_name and rate_date but this reads Rate_Name and Rate_Date; DataRow lookup
   ''' by name falls back to a case-insensitive match, so both resolve. NULL numbers become 0 and a
   ''' NULL name becomes empty, and errors are rethrown rather than returned as False.
   ''' </summary>
   Private Function RowToClass(ByVal DR As DataRow) As Boolean

      Dim success As Boolean = False

      Try

         m_RefNo = IIf(DR("Ref_No").Equals(DBNull.Value), 0, DR("Ref_No"))
         m_Name = IIf(DR("Rate_Name").Equals(DBNull.Value), String.Empty, DR("Rate_Name"))
         m_Amount = IIf(DR("Amount").Equals(DBNull.Value), 0, DR("Amount"))
         ' A NULL date leaves m_RateDate as it was, so reading into an existing object keeps its
         ' earlier date instead of clearing it.
         If DR("Rate_Date").Equals(DBNull.Value) = False Then m_RateDate = CDate(DR("Rate_Date"))
         m_GradeID = IIf(DR("Grade_ID").Equals(DBNull.Value), 0, DR("Grade_ID"))

         success = True

      Catch ex As Exception
         success = False
         Throw
      End Try

      Return success

   End Function

#End Region

#Region "Save and Update"

   Public Function Save() As Boolean

      Dim success As Boolean = False

      ' RefNo 0 means the rate has not been stored, as after New or CopyFrom, so it is inserted;
      ' any other value updates that row.
      If m_RefNo = 0 Then
         success = InsertData()
      Else
         success = UpdateData()

      End If

      Return success

   End Function

   Public Function InsertData() As Boolean

      Dim success As Boolean = False
      Dim sql As New StringBuilder
      Dim sqlParams As New StringBuilder
      Dim params(3) As DbParameter
      Dim newRefNo As Long = 0

      If m_Dirty = True Then

         sql.Append("INSERT INTO ChargeOutRate (")

         sqlParams.Append(" VALUES(")

         sql.Append("[rate_name], ")
         sqlParams.Append("@RNAME, ")
         If String.IsNullOrEmpty(m_Name) Then
            params(0) = Parameter("@RNAME", DBNull.Value)
         Else
            params(0) = Parameter("@RNAME", m_Name)
         End If

         sql.Append("[Amount], ")
         sqlParams.Append("@AMM, ")
         ' Amount and Grade_ID are always sent as values, so 0 is stored as 0 rather than NULL.
         params(1) = Parameter("@AMM", m_Amount)

         sql.Append("[Rate_Date], ")
         sqlParams.Append("@RDATE, ")
         ' Example: a rate whose date was never set still holds the default Date (1 January of
         ' year 1), which falls before the cut-off, so NULL is stored.
         If m_RateDate <= New Date(1899, 12, 30) Then
            params(2) = Parameter("@RDATE", DBNull.Value)
         Else
            params(2) = Parameter("@RDATE", m_RateDate)
         End If

         sql.Append("[Grade_ID])")
         sqlParams.Append("@GID)")
         params(3) = Parameter("@GID", m_GradeID)

         sql.Append(sqlParams.ToString)

         newRefNo = ExecNonQueryParam(sql.ToString, params)

         If newRefNo <> 0 Then
            m_RefNo = newRefNo
            m_Dirty = False
            success = True
         End If

      Else
         success = True
      End If

      Return success

   End Function

   Public Function UpdateData() As Boolean

      Dim success As Boolean = False
      Dim sql As New StringBuilder
      Dim params(4) As DbParameter

      If m_Dirty Then

         sql.Append("UPDATE ChargeOutRate SET ")

         sql.Append("[rate_name] = @RNAME, ")
         If String.IsNullOrEmpty(m_Name) Then
            params(0) = Parameter("@RNAME", DBNull.Value)
         Else
            params(0) = Parameter("@RNAME", m_Name)
         End If

         sql.Append("[Amount] = @AMM, ")
         params(1) = Parameter("@AMM", m_Amount)

         sql.Append("[Rate_Date] = @RDATE, ")
         If m_RateDate <= New Date(1899, 12, 30) Then
            params(2) = Parameter("@RDATE", DBNull.Value)
         Else
            params(2) = Parameter("@RDATE", m_RateDate)
         End If

         sql.Append("[Grade_ID] = @GID ")
         params(3) = Parameter("@GID", m_GradeID)

         sql.Append("WHERE [Ref_No] = @RefNo")
         params(4) = Parameter("@RefNo", m_RefNo)

         ExecNonQueryParam(sql.ToString, params)

         m_Dirty = False
         success = True

      Else
         success = True
      End If

      Return success

   End Function

#End Region

#Region " Methods"

   ''' <summary>
   ''' Copies the key along with the values, so saving the clone updates the source's row. With
   ''' pCopyDirtyFlag False the clone reports clean, and its Save does nothing until a property
   ''' changes.
   ''' </summary>
   Public Sub Clone(pRate As clsChargeOutRate, pCopyDirtyFlag As Boolean)

      m_RefNo = pRate.RefNo
      m_Name = pRate.Name
      m_GradeID = pRate.GradeID
      m_Amount = pRate.Amount
      m_RateDate = pRate.RateDate

      If pCopyDirtyFlag Then
         m_Dirty = pRate.Dirty
      Else
         m_Dirty = False
      End If

   End Sub

   ''' <summary>
   ''' Makes a new, unsaved rate from pRate: RefNo is reset to 0 so Save takes the insert path. When
   ''' pCopyRateDate is False the date becomes today, with the time part removed by Now.Date.
   ''' </summary>
   Public Sub CopyFrom(pRate As clsChargeOutRate, pSetDirtyFlag As Boolean, pCopyRateDate As Boolean)

      m_RefNo = 0
      m_Name = pRate.Name
      m_GradeID = pRate.GradeID
      m_Amount = pRate.Amount
      If pCopyRateDate = False Then
         m_RateDate = Now.Date
      Else
         m_RateDate = pRate.RateDate
      End If

      ' InsertData writes only when dirty, so pSetDirtyFlag must be True for the copy ever to be
      ' saved; with False, Save returns True without inserting.
      m_Dirty = pSetDirtyFlag

   End Sub

#End Region

End Class
