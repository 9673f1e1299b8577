' Represents one row of the Linkmanagement table, which links a client record to an associate
' client record, and moves that row between the database and the object. Loading either goes
' through Load and GetData by RefNo or takes a DataRow directly, and both routes end in
' RowToClass. RowToClass fills the fields under the m_Loading guard, so the setters do not mark
' the object dirty while it loads. Save then picks InsertData when RefNo is 0 and UpdateData
' otherwise, and all database work goes through the shared Dac helper.
Imports System.Text
Imports ClientManager_DAL
Imports DAC_DAL

Imports GlobalFunctions.Globals
Imports System.ComponentModel.DataAnnotations.Schema
Imports System.Data.Common

Public Class clsLink

#Region "Member Variables"

    ''' <summary>
    ''' Primary key of the row; 0 means not yet saved, which Save reads to choose between insert and
    ''' update. Only RowToClass and InsertData assign it.
    ''' </summary>
    Private m_Refno As Int64
    Private m_ClientNo As Int64
    Private m_ClientID As String
    Private m_ClientName As String
    Private m_AssociateClientRefNo As Int64
    Private m_AssociateClientName As String
    Private m_AssociateClientID As String
    Private m_AssociateType As String
    Private m_AssociateRepID As String
    Private m_Description As String
    Private m_Note As String
    ''' <summary>
    ''' Filled only by RowToClass, since no setter changes it, and UpdateData writes it back as
    ''' loaded.
    ''' </summary>
    Private m_Link_Ref_ID As Int64
    ''' <summary>
    ''' True only while RowToClass copies a row, so setters reached during loading leave m_Dirty
    ''' alone.
    ''' </summary>
    Private m_Loading As Boolean
    ''' <summary>
    ''' Set by the public setters when a value really changes outside loading; UpdateData skips the
    ''' write while it is False and clears it after writing.
    ''' </summary>
    Private m_Dirty As Boolean

#End Region

#Region "Properties"
    Public ReadOnly Property RefNo() As Int64
        Get
            Return m_Refno
        End Get
    End Property

    Public Property ClientRefNo() As Int64
        Get
            Return m_ClientNo
        End Get
        Set(ByVal value As Int64)
            ' Comparing first means assigning the same number again leaves the object clean.
            If (m_ClientNo <> value) Then
                m_ClientNo = value
                If (Not m_Loading) Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public Property ClientID() As String
        Get
            Return m_ClientID.Trim()
        End Get
        Set(ByVal value As String)
            If (m_ClientID <> value) Then
                m_ClientID = CType(value, String).Trim()
                If (Not m_Loading) Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public ReadOnly Property ClientName() As String
        Get
            Return m_ClientName
        End Get
    End Property


    Public Property AssociateClientRefNo() As Int64
        Get
            Return m_AssociateClientRefNo
        End Get
        Set(ByVal value As Int64)
            If (m_AssociateClientRefNo <> value) Then
                m_AssociateClientRefNo = value
                If (Not m_Loading) Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public ReadOnly Property AssociateClientID() As String
        Get
            Return m_AssociateClientID
        End Get
    End Property

    Public ReadOnly Property AssociateClientName() As String
        Get
            Return m_AssociateClientName
        End Get
    End Property
    Public ReadOnly Property AssociateType() As String
        Get
            Return m_AssociateType
        End Get

    End Property
    Public ReadOnly Property AssociateRepID() As String
        Get
            Return m_AssociateRepID
        End Get

    End Property
    Public Property Description() As String
        Get
            ' A Nothing value reads back as an empty string; spaces are trimmed on read but kept
            ' in the field, so UpdateData sends the untrimmed text.
            Return If(m_Description, String.Empty).Trim()
        End Get
        Set(ByVal value As String)
            If (m_Description <> value) Then
                m_Description = value
                If (Not m_Loading) Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public Property Note() As String
        Get
            Return If(m_Note, String.Empty).Trim()
        End Get
        Set(ByVal value As String)
            If (m_Note <> value) Then
                m_Note = value
                If (Not m_Loading) Then
                    m_Dirty = True
                End If
            End If
        End Set
    End Property

    Public ReadOnly Property LinkedRefno() As Int64
        Get
            Return m_Link_Ref_ID
        End Get
    End Property

    Public ReadOnly Property Dirty() As Boolean
        Get
            Return m_Dirty
        End Get
    End Property

#End Region

#Region "Constructors"
    ''' <summary>
    ''' Every field starts at 0 or empty, so Save treats the object as new and the Trim calls in the
    ''' getters find a string.
    ''' </summary>
    Sub New()
        m_Refno = 0
        m_ClientNo = 0
        m_ClientID = String.Empty
        m_ClientName = String.Empty
        m_AssociateClientRefNo = 0
        m_AssociateClientName = String.Empty
        m_AssociateClientID = String.Empty
        m_AssociateType = String.Empty
        m_AssociateRepID = String.Empty
        m_Description = String.Empty
        m_Note = String.Empty
        m_Link_Ref_ID = 0
        m_Loading = False
        m_Dirty = False
    End Sub

    ''' <summary>
    ''' Same defaults, then Load: a pRefNo of 0 throws, and a RefNo with no matching row leaves the
    ''' defaults in place without an error.
    ''' </summary>
    Sub New(ByVal pRefNo As Int64)
        m_Refno = 0
        m_ClientNo = 0
        m_ClientID = String.Empty
        m_ClientName = String.Empty
        m_AssociateClientRefNo = 0
        m_AssociateClientName = String.Empty
        m_AssociateClientID = String.Empty
        m_AssociateType = String.Empty
        m_AssociateRepID = String.Empty
        m_Description = String.Empty
        m_Note = String.Empty
        m_Link_Ref_ID = 0
        m_Loading = False
        m_Dirty = False
        Load(pRefNo)
    End Sub

    ''' <summary>
    ''' Fills from an existing row; which columns it needs or skips is decided by RowToClass.
    ''' </summary>
    Sub New(ByVal pDataRow As DataRow)
        m_Refno = 0
        m_ClientNo = 0
        m_ClientID = String.Empty
        m_ClientName = String.Empty
        m_AssociateClientRefNo = 0
        m_AssociateClientName = String.Empty
        m_AssociateClientID = String.Empty
        m_AssociateType = String.Empty
        m_AssociateRepID = String.Empty
        m_Description = String.Empty
        m_Note = String.Empty
        m_Link_Ref_ID = 0
        m_Loading = False
        m_Dirty = False
        RowToClass(pDataRow)
    End Sub

#End Region

#Region "Functions / Subroutines"

    ''' <summary>
    ''' Reads one link and joins in both clients' details from CLIENTSTORE; the LEFT JOINs keep the
    ''' link even when a client row is absent, leaving those values empty. Returns False when no row
    ''' matches or the query fails, because GetData catches errors.
    ''' </summary>
    Public Function Load(ByVal pRefNo As Int64) As Boolean

        Dim lReturn As Boolean = False
        Dim lSQL As New StringBuilder

        If (pRefNo <> 0) Then

            lSQL.Append("SELECT LM.RefNo, LM.ClientNo, LM.ClientID, CS.Name AS ClientName, LM.AssosiateClientID AS AssociateClientRefNo, CS1.CLIENTID AS AssociateClientID, CS1.Name AS AssociateClientName, CS1.[Type] AS AssociateType, CS1.[RepID] AS AssociateRepID, LM.DescriptionOfAss, LM.Note, LM.Link_Ref_ID ")
            lSQL.Append("FROM (Linkmanagement AS LM LEFT JOIN CLIENTSTORE AS CS ON LM.ClientNo = CS.Refno) LEFT JOIN CLIENTSTORE AS CS1 ON LM.AssosiateClientID = CS1.Refno ")
            lSQL.AppendFormat("WHERE LM.RefNo = {0}", pRefNo.ToString())

            lReturn = GetData(lSQL.ToString)
        Else
            ' A RefNo of 0 stands for an unsaved link, so it is rejected with an exception rather
            ' than a False result.
            Throw New InvalidConstraintException
        End If

        Return lReturn
    End Function

    ''' <summary>
    ''' The result is whatever InsertData or UpdateData returns; exceptions from either are rethrown
    ''' to the caller.
    ''' </summary>
    Public Function Save() As Boolean
        Dim lRetVal As Boolean = False

        If (m_Refno = 0) Then
            lRetVal = InsertData()
        Else
            lRetVal = UpdateData()
        End If

        Return lRetVal
    End Function

    ''' <summary>
    ''' Adds no row itself: it looks for the row whose client is this link's associate and whose
    ''' associate is this link's client, with the same description (Nothing sent as empty), and
    ''' waits for it to carry a Link_Ref_Id.
    ''' </summary>
    Private Function InsertData() As Boolean
        Dim iRefNo As Int64
        Dim iooRefNo As Int64
        Dim iReturn As Boolean = False
        Dim SQL As String
        Dim params(2) As DbParameter
        Dim lRow As DataRow = Nothing
        Dim lCounter As Int64 = 0
        Try
            ''Find record if it was added...
            SQL = "SELECT Refno,[Link_Ref_Id] AS ORefNo FROM Linkmanagement WHERE [Clientno] = @CNo AND AssosiateClientID = @ACNo AND [DescriptionOfAss] = @DOA"
            params(0) = Dac.Parameter("@CNo", m_AssociateClientRefNo)
            params(1) = Dac.Parameter("@ACNo", m_ClientNo)
            params(2) = Dac.Parameter("@DOA", If(m_Description, String.Empty))
            ' Repeats the lookup up to 100 times, stopping as soon as Link_Ref_Id is non-zero; if
            ' no such row shows up, iooRefNo stays 0 and the method returns False.
            While iooRefNo = 0 AndAlso lCounter < 100
                lRow = Dac.ExecuteFirstDataRow(SQL, params)
                lCounter += 1
                If lRow IsNot Nothing Then
                    iRefNo = NzLong(lRow("RefNo"), 0)
                    iooRefNo = NzLong(lRow("ORefNo"), 0)
                End If
            End While

            ' Writes the Note to the found row and to the row its Link_Ref_Id names, then adopts
            ' the found Refno so the next Save updates. Example: a row with RefNo 12 and
            ' Link_Ref_Id 11 updates rows 12 and 11 and sets m_Refno to 12.
            If iooRefNo <> 0 Then
                SQL = "UPDATE Linkmanagement SET [Note] = @Note WHERE [RefNo] = @Ref1 OR [Refno] = @Ref2"
                ' The three parameter slots are reused in the same order for the update.
                params(0) = Dac.Parameter("@Note", m_Note)
                params(1) = Dac.Parameter("@Ref1", iRefNo)
                params(2) = Dac.Parameter("@Ref2", iooRefNo)
                Dac.ExecNonQueryParam(SQL, params)
                m_Refno = iRefNo
                iReturn = True
            Else
                iReturn = False
            End If
        Catch ex As Exception
            Throw
        Finally
            lRow = Nothing
        End Try
        Return iReturn
    End Function

    ''' <summary>
    ''' Writes every stored column of the row keyed by m_Refno in one statement, but only when
    ''' m_Dirty is set; a clean object returns True without touching the database.
    ''' </summary>
    Private Function UpdateData() As Boolean
        Dim lReturn As Boolean = False
        Dim lClass As New Text.StringBuilder
        Dim listOfParams(6) As System.Data.Common.DbParameter

        Try

            If (m_Dirty = True) Then

                lClass.Append("UPDATE [Linkmanagement] SET ")

                lClass.Append("[ClientNo] = @CREF,")
                listOfParams(0) = Dac.Parameter("@CREF", m_ClientNo)

                lClass.Append("[ClientID] = @CID, ")
                ' Empty strings are stored as NULL rather than empty text; description and note
                ' below follow the same rule.
                If String.IsNullOrEmpty(m_ClientID) Then
                    listOfParams(1) = Dac.Parameter("@CID", DBNull.Value)
                Else
                    listOfParams(1) = Dac.Parameter("@CID", m_ClientID)
                End If

                lClass.Append("[AssosiateClientID] = @ACREF, ")
                listOfParams(2) = Dac.Parameter("@ACREF", m_AssociateClientRefNo)

                lClass.Append("[DescriptionOfAss] = @DOA, ")
                If String.IsNullOrEmpty(m_Description) Then
                    listOfParams(3) = Dac.Parameter("@DOA", DBNull.Value)
                Else
                    listOfParams(3) = Dac.Parameter("@DOA", m_Description)
                End If

                lClass.Append("[Note] = @Note, ")
                If String.IsNullOrEmpty(m_Note) Then
                    listOfParams(4) = Dac.Parameter("@Note", DBNull.Value)
                Else
                    listOfParams(4) = Dac.Parameter("@Note", m_Note)
                End If

                lClass.Append("[link_ref_id] = @LRI ")
                listOfParams(5) = Dac.Parameter("@LRI", m_Link_Ref_ID)

                lClass.Append("WHERE [RefNo] = @RefNo")
                listOfParams(6) = Dac.Parameter("@RefNo", m_Refno)

                Dac.ExecNonQueryParam(lClass.ToString(), listOfParams)

                ' Cleared only after the statement runs; an exception is rethrown first and leaves
                ' the object dirty.
                m_Dirty = False
                lReturn = True
            Else
                lReturn = True
            End If

        Catch ex As Exception
            Throw
        End Try

        Return lReturn
    End Function

    ''' <summary>
    ''' Runs the query without parameters and copies only its first row. Any exception becomes
    ''' False, so a failed query and a missing row look the same to callers.
    ''' </summary>
    Private Function GetData(ByVal SQL As String) As Boolean
        Dim dr As DataRow
        Dim lReturn As Boolean = False

        Try
            dr = Dac.ExecuteFirstDataRow(SQL, Nothing)
            If (dr IsNot Nothing) Then lReturn = RowToClass(dr)
        Catch ex As Exception
            lReturn = False
        End Try

        Return lReturn
    End Function

    ''' <summary>
    ''' Needs the columns RefNo, ClientNo, ClientID, DescriptionOfAss, Note and link_ref_id; name
    ''' and associate columns are copied only when present. A missing required column throws, which
    ''' is caught and gives False while keeping the fields already read.
    ''' </summary>
    Private Function RowToClass(ByVal DR As DataRow) As Boolean
        Dim lReturn As Boolean = False

        Try
            m_Loading = True
            m_Refno = NzLong(DR.Item("RefNo"), 0)
            m_ClientNo = NzLong(DR.Item("ClientNo"), 0)
            m_ClientID = NzString(DR.Item("ClientID"), "")
            If DR.Table.Columns.Contains("ClientName") Then m_ClientName = NzString(DR.Item("ClientName"), "")
            ' Plain Linkmanagement rows name the associate key AssosiateClientID, while Load's
            ' query aliases it to AssociateClientRefNo below, which wins when both exist.
            If DR.Table.Columns.Contains("AssosiateClientID") Then m_AssociateClientRefNo = NzLong(DR.Item("AssosiateClientID"), 0)
            m_Description = NzString(DR.Item("DescriptionOfAss"), "")
            m_Note = NzString(DR.Item("Note"), "")
            m_Link_Ref_ID = NzLong(DR.Item("link_ref_id"), 0)

            If DR.Table.Columns.Contains("AssociateClientRefNo") Then m_AssociateClientRefNo = GlobalFunctions.NzLong(DR.Item("AssociateClientRefNo"), 0)
            If DR.Table.Columns.Contains("AssociateClientID") Then m_AssociateClientID = GlobalFunctions.NzString(DR.Item("AssociateClientID"), "")
            If DR.Table.Columns.Contains("AssociateClientName") Then m_AssociateClientName = GlobalFunctions.NzString(DR.Item("AssociateClientName"), "")
            If DR.Table.Columns.Contains("AssociateType") Then m_AssociateType = GlobalFunctions.NzString(DR.Item("AssociateType"), "")
            If DR.Table.Columns.Contains("AssociateRepID") Then m_AssociateRepID = GlobalFunctions.NzString(DR.Item("AssociateRepID"), "")
            ' Fields were set directly, so a freshly loaded object has nothing to save until a
            ' setter changes it.
            m_Dirty = False
            lReturn = True

        Catch ex As Exception
            lReturn = False
        Finally
            ' Reset in Finally so a failed load does not stop later setter calls from marking the
            ' object dirty.
            m_Loading = False
        End Try
        Return lReturn
    End Function
#End Region
End Class
