' Keeps one AllowedDiary row (OwnerCode, AllowedCode, AllowedName, keyed by RefNo) in memory and
' writes it back. Load and the DataRow constructor fill the fields through RowToClass and clear
' m_Dirty. Each setter sets m_Dirty only when the value really changes and no load is running.
' Save inserts when RefNo is 0 and updates otherwise, and skips the database when nothing is
' dirty. After an insert, the value ExecNonQueryParam returns becomes RefNo, so the next Save
' updates that same row.
Option Explicit On
Imports Microsoft.VisualBasic
Imports System.Text
Imports DAC_DAL.Dac
Imports System.Data.Common

Public Class clsAllowedDiaryUser

#Region "Class Variables"

   ''' <summary>
   ''' Zero marks an object not yet stored; Save relies on it to choose between insert and update,
   ''' and RowToClass maps a NULL RefNo to zero.
   ''' </summary>
   Private m_RefNo As Long = 0
   Private m_OwnerCode As String = String.Empty
   Private m_AllowedCode As String = String.Empty
   Private m_AllowedName As String = String.Empty

   Private m_Dirty As Boolean = False
   ''' <summary>
   ''' While True, the setters still store new values but leave m_Dirty alone; Load raises it around
   ''' its read.
   ''' </summary>
   Private m_Loading As Boolean = False

#End Region

#Region "Public Properties"

   Public ReadOnly Property RefNo() As Long
      Get
         Return m_RefNo
      End Get
   End Property

   Public Property OwnerCode() As String
      Get
         Return m_OwnerCode
      End Get
      Set(ByVal Value As String)
         ' VB string comparison treats Nothing and an empty string as equal, so assigning Nothing
         ' to an empty code neither stores it nor marks the object dirty.
         If m_OwnerCode <> Value Then
            m_OwnerCode = Value
            If (Not m_Loading) Then m_Dirty = True
         End If
      End Set
   End Property

   Public Property AllowedCode() As String
      Get
         Return m_AllowedCode
      End Get
      Set(ByVal Value As String)
         If (m_AllowedCode <> Value) Then
            m_AllowedCode = Value
            If (Not m_Loading) Then m_Dirty = True
         End If
      End Set
   End Property

   Public Property AllowedName() As String
      Get
         Return m_AllowedName
      End Get
      Set(ByVal Value As String)
         If (m_AllowedName <> Value) Then
            m_AllowedName = Value
            If (Not m_Loading) Then m_Dirty = True
         End If
      End Set
   End Property

   Public ReadOnly Property Dirty() As Boolean
      Get
         Return m_Dirty
      End Get
   End Property

#End Region

#Region "Class New"

   Public Sub New()
      'Do nothing
   End Sub

   ''' <summary>
   ''' A Nothing row leaves every field at its default. Otherwise the row must carry RefNo,
   ''' OwnerCode, AllowedCode and AllowedName, and a missing column throws out of the constructor
   ''' because RowToClass rethrows.
   ''' </summary>
   Public Sub New(ByVal pDatarow As DataRow)
      If pDatarow Is Nothing = False Then
         If RowToClass(pDatarow) = True Then
            m_Dirty = False
         End If
      End If
   End Sub

   Public Function Load(ByVal pRefNo As Long) As Boolean

      Dim mySQL As New StringBuilder
      Dim params(0) As DbParameter
      Dim myTable As DataTable
      Dim myRow As DataRow
      Dim success As Boolean = False

      ' Set before the Try so the Finally can always clear it, even when the query or RowToClass
      ' throws.
      m_Loading = True
      Try

      mySQL.Append("SELECT RefNo, [OwnerCode],[AllowedCode],[AllowedName] ")
      mySQL.Append("FROM AllowedDiary ")
      mySQL.Append("WHERE RefNo = @RefNo")

      params(0) = Parameter("@RefNo", pRefNo)
      myTable = ExecuteDataTable(mySQL.ToString, params)

      ' The Integer count is read as a Boolean, so any count above zero proceeds and only the
      ' first row is used; with no rows Load returns False and the fields keep their previous
      ' values.
      If myTable.Rows.Count Then
         myRow = myTable.Rows(0)
         If RowToClass(myRow) = True Then
            m_Dirty = False
            success = True
         End If
      End If

      Finally
         m_Loading = False
      End Try

      Return success

   End Function

   ''' <summary>
   ''' NULL columns become 0 or an empty string. The Catch only rethrows, so this never returns
   ''' False and callers get the exception instead.
   ''' </summary>
   Private Function RowToClass(ByVal DR As DataRow) As Boolean

      Dim success As Boolean = False

      Try
         ' Get Data From DR To Class
         m_RefNo = IIf(DR("RefNo").Equals(DBNull.Value), 0, DR("RefNo"))
         m_OwnerCode = IIf(DR("OwnerCode").Equals(DBNull.Value), String.Empty, DR("OwnerCode"))
         m_AllowedCode = IIf(DR("AllowedCode").Equals(DBNull.Value), String.Empty, DR("AllowedCode"))
         m_AllowedName = IIf(DR("AllowedName").Equals(DBNull.Value), String.Empty, DR("AllowedName"))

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

      ' For example, a new object with OwnerCode set has RefNo 0 and is inserted; once the insert
      ' stores its new key, a later Save goes to UpdateData for that row.
      If m_RefNo = 0 Then
         success = InsertData()
      Else
         success = UpdateData()

      End If

      Return success

   End Function

   Private Function InsertData() As Boolean

      Dim success As Boolean = False
      Dim sql As New StringBuilder
      Dim sqlParams As New StringBuilder
      Dim params(2) As DbParameter
      Dim newRefNo As Long = 0

      ' An unchanged object runs no SQL and still reports success, so a freshly created object
      ' that was never edited is not inserted.
      If m_Dirty = True Then

         sql.Append("INSERT INTO AllowedDiary (")

         sqlParams.Append(" VALUES(")

         sql.Append("[OwnerCode], ")
         sqlParams.Append("@CODE, ")
         ' Empty values are written as NULL, and RowToClass reads NULL back as an empty string, so
         ' an empty field survives a save and reload unchanged.
         If String.IsNullOrEmpty(m_OwnerCode) Then
            params(0) = Parameter("@CODE", DBNull.Value)
         Else
            params(0) = Parameter("@CODE", m_OwnerCode)
         End If

         sql.Append("[AllowedCode], ")
         sqlParams.Append("@AU, ")
         If String.IsNullOrEmpty(m_AllowedCode) Then
            params(1) = Parameter("@AU", DBNull.Value)
         Else
            params(1) = Parameter("@AU", m_AllowedCode)
         End If

         sql.Append("[AllowedName])")
         sqlParams.Append("@AN)")
         If String.IsNullOrEmpty(m_AllowedName) Then
            params(2) = Parameter("@AN", DBNull.Value)
         Else
            params(2) = Parameter("@AN", m_AllowedName)
         End If

         sql.Append(sqlParams.ToString)

         newRefNo = ExecNonQueryParam(sql.ToString, params)

         ' A zero result leaves RefNo at 0 and the object dirty, so Save returns False and a later
         ' Save attempts the insert again.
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

   Private Function UpdateData() As Boolean

      Dim success As Boolean = False
      Dim sql As New StringBuilder
      Dim params(3) As DbParameter

      If m_Dirty Then

         sql.Append("UPDATE AllowedDiary SET ")

         sql.Append("[OwnerCode] = @CODE, ")
         If String.IsNullOrEmpty(m_OwnerCode) Then
            params(0) = Parameter("@CODE", DBNull.Value)
         Else
            params(0) = Parameter("@CODE", m_OwnerCode)
         End If

         sql.Append("[AllowedCode] = @AU, ")
         If String.IsNullOrEmpty(m_AllowedCode) Then
            params(1) = Parameter("@AU", DBNull.Value)
         Else
            params(1) = Parameter("@AU", m_AllowedCode)
         End If

         sql.Append("[AllowedName] = @AN ")
         If String.IsNullOrEmpty(m_AllowedName) Then
            params(2) = Parameter("@AN", DBNull.Value)
         Else
            params(2) = Parameter("@AN", m_AllowedName)
         End If

         sql.Append("WHERE RefNo = @RefNo")
         params(3) = Parameter("@RefNo", m_RefNo)

         ' The returned value is not checked; the update counts as successful whenever no
         ' exception is thrown.
         ExecNonQueryParam(sql.ToString, params)

         m_Dirty = False
         success = True

      Else
         success = True
      End If

      Return success

   End Function

#End Region
End Class
