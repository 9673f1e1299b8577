' Holds the two auto-ID switches kept in the first row of the Defaultlink table and writes them
' back only after one has changed. GetDefaultLink reads that row into the fields with m_Loading
' raised, so the property setters mark the object dirty only for changes a caller makes later.
' Save checks m_Dirty and, if it is set, runs an UPDATE keyed on the RefNo captured during the
' load. GetDefaultLink must therefore run first, or the UPDATE targets RefNo 0.
Imports ClientManager_DAL
Imports DAC_DAL

Public Class clsSYSTEM

#Region " Object Data "
    ''' <summary>
    ''' Key for the UPDATE; stays 0 until GetDefaultLink finds a row.
    ''' </summary>
    Private m_DLRefNo As Long = 0
    Private m_UseAutoIndividualID As Boolean = False
    Private m_UseAutoBusinessID As Boolean = False

#End Region

#Region " Object Property's "

    Public Property UseAutoIndividualID() As Boolean
        Get
            Return m_UseAutoIndividualID
        End Get
        Set(ByVal value As Boolean)
            ' Only a real change marks the object dirty, so assigning the current value leaves
            ' Dirty untouched.
            If m_UseAutoIndividualID <> value Then
                m_UseAutoIndividualID = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    Public Property UseAutoBusinessID() As Boolean
        Get
            Return m_UseAutoBusinessID
        End Get
        Set(ByVal value As Boolean)
            If m_UseAutoBusinessID <> value Then
                m_UseAutoBusinessID = value
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property
    Private m_Dirty As Boolean = False
    Public ReadOnly Property Dirty() As Boolean
        Get
            Return m_Dirty
        End Get
    End Property

    Private m_Loading As Boolean = False

#End Region

#Region " New "

    Public Sub New()
        ' This is the blank constructor
    End Sub


#End Region

#Region " Load Data "
    Public Function GetDefaultLink() As Boolean

        Dim result As Boolean = False

        Dim SQLStr As String = "SELECT RefNo, Individual, Company FROM [Defaultlink]"

        m_Loading = True

        Try
            ' Load SYSTEM
            Dim datSYSTEM As DataTable = Dac.ExecDataTable(SQLStr)

            ' An empty table returns False and leaves the fields and the dirty flag as they were;
            ' the Finally block still clears m_Loading.
            If datSYSTEM.Rows.Count = 0 Then
                Return result
            End If

            Dim dr As DataRow = datSYSTEM.Rows(0)

            ' NULL columns fall back to 0 or False, so a row whose Company is NULL reads as auto
            ' business IDs off.
            m_DLRefNo = IIf(dr("RefNo").Equals(DBNull.Value), 0, dr("RefNo"))
            m_UseAutoBusinessID = IIf(dr("Company").Equals(DBNull.Value), False, dr("Company"))
            m_UseAutoIndividualID = IIf(dr("Individual").Equals(DBNull.Value), False, dr("Individual"))

            m_Dirty = False
            result = True

        Catch ex As Exception
            Throw
        Finally
            m_Loading = False
        End Try

        Return result
    End Function
#End Region

#Region " Save Data "

    Public Function Save() As Boolean
        Dim result As Boolean = False

        ' False here only means no write was attempted; database errors reach the caller as
        ' exceptions rethrown by UpdateDefaultLink.
        If m_Dirty Then
            result = UpdateDefaultLink()
        End If

        Return result

    End Function


    Private Function UpdateDefaultLink() As Boolean

        Dim result As Boolean = False

        Dim SQLStr As String

        SQLStr = String.Format("UPDATE [Defaultlink] SET Individual = {0}, Company = {1} WHERE RefNo = {2}", m_UseAutoIndividualID, m_UseAutoBusinessID, m_DLRefNo)

        Try
            ' m_Dirty is cleared after a successful write.
            Dac.ExecNonQuery(SQLStr)
            m_Dirty = False
            result = True
        Catch ex As Exception
            result = False
            Throw
        End Try

        Return result
    End Function

#End Region


End Class
