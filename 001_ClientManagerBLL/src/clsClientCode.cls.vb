Option Explicit On
Imports Microsoft.VisualBasic
Imports System.Text
Imports DAC_DAL.Dac
Imports System.Data.Common

''' <summary>
''' Format settings for new client codes of one type, read from the [Client Code] table. Type 1 is
''' individual and 0 is corporate.
''' </summary>
Public Class clsClientCode

#Region "Class Variables"

   Private m_RefNo As Long = 0
   Private m_Prefix As String = String.Empty
   Private m_Default As String = String.Empty
   Private m_Custom As String = String.Empty
   ''' <summary>
   ''' Number defaults to "0" and is never written as NULL: Load and Save both turn a missing value
   ''' into "0".
   ''' </summary>
   Private m_Number As String = "0"
   Private m_Seperator As String = String.Empty
   Private m_EndCode As String = String.Empty
   Private m_Chars As Long = 0
   Private m_Type As Long = 0

   Private m_Dirty As Boolean = False
   Private m_Loading As Boolean = False

#End Region

#Region "Public Properties"

   ''' <summary>
   ''' Get the client code ref
   ''' </summary>
   Public ReadOnly Property RefNo() As Long
      Get
         Return m_RefNo
      End Get
   End Property

   ''' <summary>
   ''' Get or set the client code prefix.
   ''' </summary>
   Public Property Prefix() As String
      Get
         Return m_Prefix
      End Get
      Set(ByVal Value As String)
         If m_Prefix <> Value Then
            m_Prefix = Value
            If (Not m_Loading) Then m_Dirty = True
         End If
      End Set
   End Property

   ''' <summary>
   ''' Get and set the client default line.
   ''' </summary>
   Public Property CCDefault() As String
      Get
         Return m_Default
      End Get
      Set(ByVal Value As String)
         If m_Default <> Value Then
            m_Default = Value
            If Not m_Loading Then m_Dirty = True
         End If
      End Set
   End Property


   ''' <summary>
   '''  Get and set the client custom line.
   ''' </summary>
   Public Property Custom() As String
      Get
         Return m_Custom
      End Get
      Set(ByVal Value As String)
         If m_Custom <> Value Then
            m_Custom = Value
            If (Not m_Loading) Then m_Dirty = True
         End If
      End Set
   End Property

   Public Property Number() As String
      Get
         Return m_Number
      End Get
      Set(ByVal Value As String)
         If m_Number <> Value Then
            m_Number = Value
            If (Not m_Loading) Then m_Dirty = True
         End If
      End Set
   End Property

   ''' <summary>
   ''' Get or set the separator.
   ''' </summary>
   Public Property Separator() As String
      Get
         Return m_Seperator
      End Get
      Set(ByVal Value As String)
         If (m_Seperator <> Value) Then
            m_Seperator = Value
            If (Not m_Loading) Then m_Dirty = True
         End If
      End Set
   End Property

   ''' <summary>
   ''' Get or set the endcode.
   ''' </summary>
   Public Property EndCode() As String
      Get
         Return m_EndCode
      End Get
      Set(ByVal Value As String)
         If (m_EndCode <> Value) Then
            m_EndCode = Value
            If (Not m_Loading) Then m_Dirty = True
         End If
      End Set
   End Property

   ''' <summary>
   ''' Get or set the character count for the client code.
   ''' </summary>
   Public Property Chars() As Long
      Get
         Return m_Chars
      End Get
      Set(ByVal Value As Long)
         If (m_Chars <> Value) Then
            m_Chars = Value
            If (Not m_Loading) Then m_Dirty = True
         End If
      End Set
   End Property

   ''' <summary>
   ''' Gets and sets the type for the client code. Type is 1 for individual. Type is 0 for corporate.
   ''' </summary>
   Public Property Type() As Long
      Get
         Return m_Type
      End Get
      Set(ByVal Value As Long)
         If (m_Type <> Value) Then
            m_Type = Value
            If (Not m_Loading) Then m_Dirty = True
         End If
      End Set
   End Property

   ''' <summary>
   ''' Gets whether the client code data has been changed and is not yet saved.
   ''' </summary>
   Public ReadOnly Property Dirty() As Boolean
      Get
         Return m_Dirty
      End Get
   End Property

#End Region

#Region "Class Creation and Load"
   ''' <summary>
   ''' Creates a new instance of the clsClientCode class with the data in the database for the specified type.
   ''' </summary>
   ''' <param name="Type">The type of client. Valid values are 1 for Individual, 0 for corporations.</param>
   Public Sub New(ByVal Type As Long)
      ' Loading happens in the constructor, so every new instance queries the database.
      Load(Type)
   End Sub

   Private Sub Load(ByVal pType As Long)

      Dim sqlSelect As String = String.Format("SELECT * FROM [Client Code] WHERE [TYPE] = {0}", pType)
      Dim myTable As DataTable
      Dim myRow As DataRow

      Try
         m_Loading = True
         ' Only the first row for the type is used. With no row, every field keeps its default,
         ' RefNo stays 0 and Dirty stays False.
         myTable = ExecDataReader(sqlSelect, False)

         If myTable.Rows.Count <> 0 Then
            myRow = myTable.Rows(0)

            m_RefNo = IIf(myRow("RefNo").Equals(DBNull.Value), 0, myRow("RefNo"))
            m_Prefix = IIf(myRow("Prefix").Equals(DBNull.Value), String.Empty, myRow("Prefix"))
            m_Default = IIf(myRow("Default").Equals(DBNull.Value), String.Empty, myRow("Default"))
            m_Custom = IIf(myRow("Custom").Equals(DBNull.Value), String.Empty, myRow("Custom"))
            m_Number = IIf(myRow("Number").Equals(DBNull.Value), "0", myRow("Number"))
            m_Seperator = IIf(myRow("Seperator").Equals(DBNull.Value), String.Empty, myRow("Seperator"))
            m_EndCode = IIf(myRow("End Code").Equals(DBNull.Value), String.Empty, myRow("End Code"))
            m_Chars = IIf(myRow("Chars").Equals(DBNull.Value), 0, myRow("Chars"))
            m_Type = IIf(myRow("Type").Equals(DBNull.Value), 0, myRow("Type"))
            m_Dirty = False
         End If

      Catch ex As Exception
         Throw
      Finally
         ' Runs even when the query throws, so after a failed load the setters mark changes again.
         m_Loading = False
      End Try

   End Sub

#End Region

#Region "Save"

   ''' <summary>
   ''' Only ever updates the row loaded for this type, keyed on RefNo. There is no insert path, so for a
   ''' type with no row (RefNo 0) Save returns False and the changes stay Dirty.
   ''' </summary>
   Public Function Save() As Boolean

      Dim success As Boolean = False
      Dim sqlUpdate As New StringBuilder
      Dim params(8) As DbParameter

      Try
         If m_Dirty = True And m_RefNo = 0 Then
            success = False
         ElseIf m_Dirty = True Then

            sqlUpdate.Append("UPDATE [Client Code] SET ")

            sqlUpdate.Append("[Prefix] = @PREFIX, ")
            If String.IsNullOrEmpty(m_Prefix) Then
               params(0) = Parameter("@PREFIX", DBNull.Value)
            Else
               params(0) = Parameter("@PREFIX", m_Prefix)
            End If

            ' [Default] is bracketed because DEFAULT is a reserved word in SQL; [End Code] needs
            ' brackets for its space.
            sqlUpdate.Append("[Default] = @DEF, ")
            If String.IsNullOrEmpty(m_Default) Then
               params(1) = Parameter("@DEF", DBNull.Value)
            Else
               params(1) = Parameter("@DEF", m_Default)
            End If

            sqlUpdate.Append("[Custom] = @CUST, ")
            If String.IsNullOrEmpty(m_Custom) Then
               params(2) = Parameter("@CUST", DBNull.Value)
            Else
               params(2) = Parameter("@CUST", m_Custom)
            End If

            sqlUpdate.Append("[Number] = @NUM, ")
            ' An empty Number is written as "0" to match the default Load uses for NULL.
            If String.IsNullOrEmpty(m_Number) Then
               params(3) = Parameter("@NUM", "0")
            Else
               params(3) = Parameter("@NUM", m_Number)
            End If

            sqlUpdate.Append("[Seperator] = @SEP, ")
            If String.IsNullOrEmpty(m_Seperator) Then
               params(4) = Parameter("@SEP", DBNull.Value)
            Else
               params(4) = Parameter("@SEP", m_Seperator)
            End If

            sqlUpdate.Append("[End Code] = @EC, ")
            If String.IsNullOrEmpty(m_EndCode) Then
               params(5) = Parameter("@EC", DBNull.Value)
            Else
               params(5) = Parameter("@EC", m_EndCode)
            End If

            sqlUpdate.Append("[Chars] = @CH, ")
            ' Chars and Type are always written as numbers, so 0 is stored rather than NULL.
            params(6) = Parameter("@CH", m_Chars)

            sqlUpdate.Append("[Type] = @TY ")
            params(7) = Parameter("@TY", m_Type)

            sqlUpdate.Append("WHERE RefNo = @RefNo ")
            params(8) = Parameter("@RefNo", m_RefNo)

            ExecNonQueryParam(sqlUpdate.ToString, params)

            m_Dirty = False
            success = True

         Else
            success = True
         End If
      Catch ex As Exception
         success = False
         Throw
      End Try

      Return success

   End Function

#End Region

End Class
