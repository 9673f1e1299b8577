Imports System.Text
Imports System.Data.Common
Imports DAC_DAL

''' <summary>
''' Relationship type record. RefNo 0 means not yet in the database; Save inserts then, otherwise it
''' updates by RefNo.
''' </summary>
Public Class clsRelationship

#Region "Class Level Variables and Constructors"
    Dim m_Refno As Long = 0
    Dim m_Name As String = String.Empty
    Dim m_Type As Long = 0
    Dim m_Counter As String = String.Empty


    Dim m_Loading As Boolean = False
    Dim m_Dirty As Boolean = False
    Dim m_Ord As Long = 0
#End Region

#Region "Properties"

    Public ReadOnly Property RefNo() As Long
        Get
            Return m_Refno
        End Get
    End Property

    Public Property Name() As String
        Get
            Return m_Name
        End Get
        Set(ByVal value As String)
            ' Comparison ignores case and surrounding spaces, so " spouse " over "Spouse" keeps
            ' the stored text and leaves Dirty unchanged. A Nothing value throws
            ' NullReferenceException.
            If m_Name.ToLower.Trim() <> value.ToLower.Trim() Then
                m_Name = value.Trim()
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public Property Type() As Long
        Get
            Return m_Type
        End Get
        Set(ByVal value As Long)
            If m_Type <> value Then
                m_Type = value
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public Property CounterRelationshipName() As String
        Get
            Return m_Counter
        End Get
        Set(ByVal value As String)
            ' Same rule as Name: changes of case or spacing are ignored and Nothing throws.
            If m_Counter.ToLower.Trim <> value.ToLower.Trim Then
                m_Counter = value.Trim
                If Not m_Loading Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' Ordinal never marks the object dirty and is not read or written by the database methods.
    ''' </summary>
    Public Property Ordinal() As Long
        Get
            Return m_Ord
        End Get
        Set(ByVal value As Long)
            m_Ord = value
        End Set
    End Property
    Public ReadOnly Property Dirty() As Boolean
        Get
            Return m_Dirty
        End Get
    End Property
#End Region

#Region "Constructors"
    Public Sub New()

    End Sub

    Public Sub New(ByVal pDataRow As DataRow)
        RowToClass(pDataRow)
    End Sub

    ''' <summary>
    ''' Load's result is discarded; if no row matches, the object keeps its defaults with RefNo 0,
    ''' and a later Save would insert.
    ''' </summary>
    Public Sub New(ByVal pRefNo As Long)
        Load(pRefNo)
    End Sub

    Public Sub New(ByVal pName As String)
        Load(pName)
    End Sub
#End Region
#Region "Public Functions"
    ''' <summary>
    ''' Zero throws InvalidConstraintException. False means no row was found or the row could not
    ''' be read; database errors propagate.
    ''' </summary>
    Public Function Load(ByVal pRefNo As Long) As Boolean
        Dim sResult As Boolean = False
        Dim sSQL As String = String.Empty


        If pRefNo <> 0 Then
            sSQL = String.Format("SELECT [RefNo],[Relationship],[Type], [CounterAssociation] FROM Relationship WHERE [RefNo] = {0}", pRefNo)
            sResult = GetData(sSQL)
        Else
            'Not a valid reference number passed
            Throw New System.Data.InvalidConstraintException
        End If

        Return sResult

    End Function

    ''' <summary>
    ''' Null or empty throws. The name is passed as a parameter as given, without trimming.
    ''' </summary>
    Public Function Load(ByVal pName As String) As Boolean
        Dim sResult As Boolean = False
        Dim sSQL As String = String.Empty
        Dim Params(0) As System.Data.Common.DbParameter

        If Not String.IsNullOrEmpty(pName) Then
            sSQL = "SELECT [RefNo],[Relationship],[Type],[CounterAssociation] FROM Relationship WHERE [Relationship] = @Rel"
            Params(0) = Dac.Parameter("@Rel", (pName))
            sResult = GetData(sSQL, Params)
        Else
            'Not a valid name passed
            Throw New System.Data.InvalidConstraintException
        End If

        Return sResult
    End Function


    Public Function Save() As Boolean
        Dim sResult As Boolean = False


        If Me.m_Refno = 0 Then
            'No Primary Key (RefNo), so this record needs Inserting into the database
            sResult = InsertData()
        Else
            'Has a Valid Primary Key (RefNo), so Update the Data.
            sResult = UpdateData()
        End If
        Return sResult
    End Function


#End Region
#Region "Private Methods"

    ''' <summary>
    ''' Any exception here propagates, as in InsertData and UpdateData.
    ''' </summary>
    Private Function GetData([Sql] As String, ParamArray [Params]() As DbParameter) As Boolean

        Dim dr As DataRow
        Dim sResult As Boolean = False


        Try
            dr = Dac.ExecuteFirstDataRow([Sql], [Params])
            If dr IsNot Nothing Then
                sResult = RowToClass(dr)
            End If
        Catch ex As Exception
            Throw
        End Try

        Return sResult
    End Function

    Private Function RowToClass(ByVal DR As DataRow) As Boolean
        Dim sResult As Boolean = False
        Try
            'Set the Loading to true so the individual properties do no do any checks
            'or mark the object as Dirty so we're good to go.
            Me.m_Loading = True

            ' If a column is missing, the fields already assigned keep their new values while
            ' Dirty keeps its old one, and False is returned.
            Me.m_Refno = NzLong(DR("RefNo"), 0)
            Me.m_Name = NzString(DR("Relationship"), "")
            Me.m_Type = NzLong(DR("Type"), 0)
            Me.m_Counter = NzString(DR("CounterAssociation"), "")
            Me.m_Dirty = False
            sResult = True
        Catch ex As Exception
            sResult = False
        Finally
            ' Reset in Finally so a failed row does not leave the setters unable to mark changes.
            Me.m_Loading = False
        End Try
        Return sResult
    End Function

    Private Function InsertData() As Boolean

        Dim sResult As Boolean = False
        Dim sSQL As StringBuilder = New StringBuilder
        Dim sValues As StringBuilder = New StringBuilder
        Dim NewRefno As Long = 0

        'Parameters
        Dim p(2) As System.Data.Common.DbParameter ' 3 Data elements

        ' p has three slots, indices 0 to 2; adding a column needs a larger bound or the
        ' assignment throws IndexOutOfRangeException.
        Try
            If m_Dirty Then
                'Build the Insert statement for the Relationship
                sSQL.Append("INSERT INTO [Relationship](")
                ' Finished text: INSERT INTO [Relationship]([Relationship], [Type],
                ' [CounterAssociation]) VALUES(@Rel,@TP, @CAS).
                sValues.Append(" VALUES(")

                'Relationship 
                sSQL.Append("[Relationship], ")
                sValues.Append("@Rel,")
                p(0) = Dac.Parameter("@Rel", m_Name.Trim())

                'Type 
                sSQL.Append("[Type], ")
                sValues.Append("@TP, ")
                p(1) = Dac.Parameter("@TP", m_Type)

                'Counter 
                sSQL.Append("[CounterAssociation])")
                sValues.Append("@CAS)")
                p(2) = Dac.Parameter("@CAS", m_Counter)

                'Compile Statement
                sSQL.Append(sValues.ToString)

                'Execute and Retrieve the Inserted ID
                NewRefno = Dac.ExecNonQueryParam(sSQL.ToString, p)

                'If present then record successfully written
                If NewRefno <> 0 Then
                    'Update with new Primary Key
                    m_Refno = NewRefno
                    'Mark as Not Dirty
                    m_Dirty = False
                    sResult = True
                End If
            Else
                'Not Dirty so nothing to do.
                sResult = True
            End If
        Catch ex As Exception
            'Re-Throw the error
            Throw

        End Try

        ' When the call returns 0, RefNo stays 0 and Dirty stays True, so False is returned and
        ' the next Save tries the insert again.
        Return sResult

    End Function


    Private Function UpdateData() As Boolean
        Dim sResult As Boolean = False
        Dim sSQL As StringBuilder = New StringBuilder

        Dim p(3) As System.Data.Common.DbParameter ' 3 Data Elements and 1 Where Clause Field.


        Try
            If Me.m_Dirty Then
                'Statements Itself
                sSQL.Append("UPDATE [Relationship] SET ")

                'Relationship
                sSQL.Append("[Relationship] = @Rel,")
                p(0) = Dac.Parameter("@Rel", m_Name.Trim)

                'Type
                sSQL.Append("[Type] = @TP, ")
                p(1) = Dac.Parameter("@TP", m_Type)

                'Counter
                sSQL.Append("[CounterAssociation] = @CAS ")
                p(2) = Dac.Parameter("@CAS", m_Counter)


                'Where
                sSQL.Append("WHERE [RefNo] = @RefNo")
                p(3) = Dac.Parameter("@RefNo", Me.m_Refno)


                ' The returned value is not checked; Dirty is cleared whenever the command runs
                ' without throwing, even if no row has this RefNo.
                Dac.ExecNonQueryParam(sSQL.ToString, p)

                Me.m_Dirty = False
                sResult = True

            Else
                'Not Dirty so nothing to do
                sResult = True
            End If
        Catch ex As Exception
            'Rethrow the Error
            Throw

        End Try

        Return sResult

    End Function

#End Region

End Class
