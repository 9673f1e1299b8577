' Holds one row of the PDFLINK table and writes it back through the Dac data-access helpers.
' Callers set the properties and then call Save. Save loads the client's GUID set from
' ClientStoreBLL when OtherGUIDs is still Nothing, then calls InsertData when Refno is 0 and
' UpdateData otherwise. Both write paths build parameterised SQL in which an empty GUID value is
' stored as the text N/A and an empty text field is stored as database NULL. Delete removes the
' row by Refno and resets Refno to 0, so the next Save inserts a new row.
Imports System.Drawing
Imports System.Text
Imports ClientManager_DAL
Imports DAC_DAL

Public Class ClsPDFItems
    Private _PMDebug As Boolean
    ''' <summary>
    ''' Row key: 0 means the record has not been inserted yet, and Save, UpdateData and Delete all
    ''' work from this value.
    ''' </summary>
    Private _Refno As Long
    Private _ClientNo As Long
    ''' <summary>
    ''' Must be set before InsertData or UpdateData runs, because both read its members without a
    ''' null check; Save fills it when it is Nothing.
    ''' </summary>
    Private _OtherGUIDs As clsOTHERGUIDs
    ''' <summary>
    ''' Written straight to the Misc column by both write paths, with no NULL case, unlike the text
    ''' fields.
    ''' </summary>
    Private _Misc As Boolean
    Private _Path As String
    Private _Description As String
    Private _AssignedTo As String
    ''' <summary>
    ''' Kept as text and passed to the database as given; an empty string is written as NULL.
    ''' </summary>
    Private _DateAdded As String
    Private _ServiceRefno As Long
    Private _ServiceName As String
    Private _iIcon As Bitmap
    Private _DateSentOS As String
    ''' <summary>
    ''' Only InsertData writes this value; UpdateData leaves the stored transaction_id unchanged.
    ''' </summary>
    Private _TransactionID As String
    ''' <summary>
    ''' Written to the docfile_password column by both write paths, as NULL when empty.
    ''' </summary>
    Private _DocFilePassword As String

    Public Property PMDebug() As Boolean
        Get
            Return _PMDebug
        End Get
        Set(value As Boolean)
            _PMDebug = value
        End Set
    End Property

    Public Property Refno() As Long
        Get
            Return _Refno
        End Get
        Set(ByVal value As Long)
            _Refno = value
        End Set
    End Property

    Public Property ClientNo() As Long
        Get
            Return _ClientNo
        End Get
        Set(ByVal value As Long)
            _ClientNo = value
        End Set
    End Property

    Public Property OtherGUIDs() As clsOTHERGUIDs
        Get
            Return _OtherGUIDs
        End Get
        Set(ByVal value As clsOTHERGUIDs)
            _OtherGUIDs = value
        End Set
    End Property

    Public Property Misc() As Boolean
        Get
            Return _Misc
        End Get
        Set(ByVal value As Boolean)
            _Misc = value
        End Set
    End Property

    Public Property Path() As String
        Get
            Return _Path
        End Get
        Set(ByVal value As String)
            _Path = value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal value As String)
            _Description = value
        End Set
    End Property

    Public Property AssignedTo() As String
        Get
            Return _AssignedTo
        End Get
        Set(ByVal value As String)
            _AssignedTo = value
        End Set
    End Property

    Public Property DateAdded() As String
        Get
            Return _DateAdded
        End Get
        Set(ByVal value As String)
            _DateAdded = value
        End Set
    End Property

    Public Property ServiceRefno() As Long
        Get
            Return _ServiceRefno
        End Get
        Set(ByVal value As Long)
            _ServiceRefno = value
        End Set
    End Property

    Public Property ServiceName() As String
        Get
            Return _ServiceName
        End Get
        Set(ByVal value As String)
            _ServiceName = value
        End Set
    End Property

    Public Property iIcon() As Bitmap
        Get
            Return _iIcon
        End Get
        Set(ByVal value As Bitmap)
            _iIcon = value
        End Set
    End Property

    Public Property DateSentOS() As String
        Get
            Return _DateSentOS
        End Get
        Set(ByVal value As String)
            _DateSentOS = value
        End Set
    End Property

    Public Property TransactionID As String
        Get
            Return _TransactionID
        End Get
        Set
            _TransactionID = Value
        End Set
    End Property

    Public Property DocFilePassword() As String
        Get
            Return _DocFilePassword
        End Get
        Set(ByVal value As String)
            _DocFilePassword = value
        End Set
    End Property

    ''' <summary>
    ''' Starts with Misc False and with empty Path and Description, which the write paths turn into
    ''' NULL; Refno stays 0, so the first Save inserts.
    ''' </summary>
    Public Sub New()
        Misc = False
        Path = String.Empty
        Description = String.Empty
        PMDebug = False
    End Sub

    ''' <summary>
    ''' Sets the same defaults as the parameterless constructor, but takes PMDebug from bFlag.
    ''' </summary>
    Public Sub New(bFlag As Boolean)
        Misc = False
        Path = String.Empty
        Description = String.Empty
        PMDebug = bFlag
    End Sub


    ''' <summary>
    ''' Rewrites every column of the PDFLINK row whose RefNo equals _Refno except transaction_id.
    ''' The SET clauses and the Param1 slots are appended in step, so adding a column means adding
    ''' both and raising the array bound.
    ''' </summary>
    Public Function UpdateData()

        Dim sSql As New StringBuilder

        ' A bound of 15 gives 16 slots: indices 0 to 14 hold the SET columns and 15 holds the
        ' WHERE key, and every slot is filled before execution.
        Dim Param1(15) As Data.Common.DbParameter

        sSql.Append("UPDATE PDFLINK SET ")

        sSql.Append("[ClientNo] = @ClientNo,")
        Param1(0) = Dac.Parameter("@ClientNo", _ClientNo)

        sSql.Append("[GUIDTAX] = @GTAX,")
        ' The seven GUID columns fall back to the text N/A rather than NULL, so an empty or
        ' Nothing TAX value is stored as N/A and any other value is stored unchanged.
        If String.IsNullOrEmpty(_OtherGUIDs.TAX) Then
            Param1(1) = Dac.Parameter("@GTAX", "N/A")
        Else
            Param1(1) = Dac.Parameter("@GTAX", (_OtherGUIDs.TAX))
        End If

        sSql.Append("[GUIDCT] = @GCT,")
        If String.IsNullOrEmpty(_OtherGUIDs.CT) Then
            Param1(2) = Dac.Parameter("@GCT", "N/A")
        Else
            Param1(2) = Dac.Parameter("@GCT", (_OtherGUIDs.CT))
        End If


        sSql.Append("[GUIDAP] = @GAP,")
        If String.IsNullOrEmpty(_OtherGUIDs.AP) Then
            Param1(3) = Dac.Parameter("@GAP", "N/A")
        Else
            Param1(3) = Dac.Parameter("@GAP", (_OtherGUIDs.AP))
        End If

        sSql.Append("[GUIDPay] = @GPAY,")
        If String.IsNullOrEmpty(_OtherGUIDs.Pay) Then
            Param1(4) = Dac.Parameter("@GPAY", "N/A")
        Else
            Param1(4) = Dac.Parameter("@GPAY", (_OtherGUIDs.Pay))
        End If

        sSql.Append("[GUIDTRUSTS] = @GTRUST,")
        If String.IsNullOrEmpty(_OtherGUIDs.Trusts) Then
            Param1(5) = Dac.Parameter("@GTRUST", "N/A")
        Else
            Param1(5) = Dac.Parameter("@GTRUST", (_OtherGUIDs.Trusts))
        End If

        sSql.Append("[GUIDP11D] = @GP11D,")
        If String.IsNullOrEmpty(_OtherGUIDs.P11D) Then
            Param1(6) = Dac.Parameter("@GP11D", "N/A")
        Else
            Param1(6) = Dac.Parameter("@GP11D", (_OtherGUIDs.P11D))
        End If

        sSql.Append("[GUIDAccountsPlus] = @GAPLUS,")
        If String.IsNullOrEmpty(_OtherGUIDs.AccountsPlus) Then
            Param1(7) = Dac.Parameter("@GAPLUS", "N/A")
        Else
            Param1(7) = Dac.Parameter("@GAPLUS", (_OtherGUIDs.AccountsPlus))
        End If

        sSql.Append("[Description] = @Description,")
        ' Plain text columns use DBNull.Value when empty, so an empty Description clears the
        ' column instead of storing an empty string.
        If String.IsNullOrEmpty(_Description) Then
            Param1(8) = Dac.Parameter("@Description", DBNull.Value)
        Else
            Param1(8) = Dac.Parameter("@Description", (_Description))
        End If

        sSql.Append("[Misc] = @Misc,")
        Param1(9) = Dac.Parameter("@Misc", (_Misc))

        sSql.Append("[Path] = @Path,")
        If String.IsNullOrEmpty(_Path) Then
            Param1(10) = Dac.Parameter("@Path", DBNull.Value)
        Else
            Param1(10) = Dac.Parameter("@Path", (_Path))
        End If

        sSql.Append("[AssignedTo] = @AssignedTo,")
        If String.IsNullOrEmpty(_AssignedTo) Then
            Param1(11) = Dac.Parameter("@AssignedTo", DBNull.Value)
        Else
            Param1(11) = Dac.Parameter("@AssignedTo", (_AssignedTo))
        End If

        sSql.Append("[DateAdded] = @DateAdded,")
        If String.IsNullOrEmpty(_DateAdded) Then
            Param1(12) = Dac.Parameter("@DateAdded", DBNull.Value)
        Else
            Param1(12) = Dac.Parameter("@DateAdded", (_DateAdded))
        End If

        sSql.Append("[docfile_password] = @PWD,")
        If String.IsNullOrEmpty(_DocFilePassword) Then
            Param1(13) = Dac.Parameter("@PWD", DBNull.Value)
        Else
            Param1(13) = Dac.Parameter("@PWD", (_DocFilePassword))
        End If

        ' This last SET column has no trailing comma, so the WHERE clause can follow it directly;
        ' a column added after it needs a comma here.
        sSql.Append("[ServiceRefno] = @ServiceRefno")
        If String.IsNullOrEmpty(_ServiceRefno) Then
            Param1(14) = Dac.Parameter("@ServiceRefno", DBNull.Value)
        Else
            Param1(14) = Dac.Parameter("@ServiceRefno", (_ServiceRefno))
        End If

        sSql.Append(" WHERE RefNo = @RefNo")
        Param1(15) = Dac.Parameter("@RefNo", (_Refno))

        ' If no row has this RefNo, the UPDATE affects no rows and nothing is written.
        Dac.ExecNonQueryParam(sSql.ToString, Param1)
    End Function

    ''' <summary>
    ''' Adds a new PDFLINK row. Column names go into sSql and the matching placeholders go into
    ''' sValues in the same order, and the two are joined at the end. The 16 parameters cover the
    ''' same columns as UpdateData plus transaction_id.
    ''' </summary>
    Public Function InsertData() As Boolean

        Dim sSql As New StringBuilder
        Dim sValues As New StringBuilder
        ' Index order here differs from UpdateData's Param1, because Path comes before Description
        ' and Misc comes after ServiceRefno; the values bind by name, so only the placeholder
        ' lists must agree.
        Dim Param(15) As Data.Common.DbParameter
        sSql.Append("INSERT INTO PDFLInk (")
        sValues.Append(" VALUES(")
        sSql.Append("[ClientNo],")
        sValues.Append("@ClientNo,")
        Param(0) = Dac.Parameter("@ClientNo", (_ClientNo))

        sSql.Append("[GUIDTAX],")
        sValues.Append("@GTAX,")
        If String.IsNullOrEmpty(_OtherGUIDs.TAX) Then
            Param(1) = Dac.Parameter("@GTAX", "N/A")
        Else
            Param(1) = Dac.Parameter("@GTAX", (_OtherGUIDs.TAX))
        End If

        sSql.Append("[GUIDCT],")
        sValues.Append("@GCT,")
        If String.IsNullOrEmpty(_OtherGUIDs.CT) Then
            Param(2) = Dac.Parameter("@GCT", "N/A")
        Else
            Param(2) = Dac.Parameter("@GCT", (_OtherGUIDs.CT))
        End If

        sSql.Append("[GUIDAP],")
        sValues.Append("@GAP,")
        If String.IsNullOrEmpty(_OtherGUIDs.AP) Then
            Param(3) = Dac.Parameter("@GAP", "N/A")
        Else
            Param(3) = Dac.Parameter("@GAP", (_OtherGUIDs.AP))
        End If

        sSql.Append("[GUIDPay],")
        sValues.Append("@GPAY,")
        If String.IsNullOrEmpty(_OtherGUIDs.Pay) Then
            Param(4) = Dac.Parameter("@GPAY", "N/A")
        Else
            Param(4) = Dac.Parameter("@GPAY", (_OtherGUIDs.Pay))
        End If

        sSql.Append("[GUIDTRUSTS],")
        sValues.Append("@GTRUST,")
        If String.IsNullOrEmpty(_OtherGUIDs.Trusts) Then
            Param(5) = Dac.Parameter("@GTRUST", "N/A")
        Else
            Param(5) = Dac.Parameter("@GTRUST", (_OtherGUIDs.Trusts))
        End If

        sSql.Append("[GUIDP11D],")
        sValues.Append("@GP11D,")
        If String.IsNullOrEmpty(_OtherGUIDs.P11D) Then
            Param(6) = Dac.Parameter("@GP11D", "N/A")
        Else
            Param(6) = Dac.Parameter("@GP11D", (_OtherGUIDs.P11D))
        End If

        sSql.Append("[GUIDAccountsPlus],")
        sValues.Append("@GAPLUS,")
        If String.IsNullOrEmpty(_OtherGUIDs.AccountsPlus) Then
            Param(7) = Dac.Parameter("@GAPLUS", "N/A")
        Else
            Param(7) = Dac.Parameter("@GAPLUS", (_OtherGUIDs.AccountsPlus))
        End If

        sSql.Append("[Path],")
        sValues.Append("@Path,")
        If String.IsNullOrEmpty(_Path) Then
            Param(8) = Dac.Parameter("@Path", DBNull.Value)
        Else
            Param(8) = Dac.Parameter("@Path", (_Path))
        End If

        sSql.Append("[Description],")
        sValues.Append("@Description,")
        If String.IsNullOrEmpty(_Description) Then
            Param(9) = Dac.Parameter("@Description", DBNull.Value)
        Else
            Param(9) = Dac.Parameter("@Description", (_Description))
        End If

        sSql.Append("[AssignedTo],")
        sValues.Append("@AssignedTo,")
        If String.IsNullOrEmpty(_AssignedTo) Then
            Param(10) = Dac.Parameter("@AssignedTo", DBNull.Value)
        Else
            Param(10) = Dac.Parameter("@AssignedTo", (_AssignedTo))
        End If

        sSql.Append("[DateAdded],")
        sValues.Append("@DateAdded,")
        If String.IsNullOrEmpty(_DateAdded) Then
            Param(11) = Dac.Parameter("@DateAdded", DBNull.Value)
        Else
            Param(11) = Dac.Parameter("@DateAdded", (_DateAdded))
        End If

        sSql.Append("[ServiceRefno],")
        sValues.Append("@ServiceRefno,")
        If String.IsNullOrEmpty(_ServiceRefno) Then
            Param(12) = Dac.Parameter("@ServiceRefno", DBNull.Value)
        Else
            Param(12) = Dac.Parameter("@ServiceRefno", (_ServiceRefno))
        End If

        sSql.Append("[Misc],")
        sValues.Append("@Misc,")
        Param(13) = Dac.Parameter("@Misc", (_Misc))

        sSql.Append("[docfile_password],")
        sValues.Append("@PWD,")
        If String.IsNullOrEmpty(_DocFilePassword) Then
            Param(14) = Dac.Parameter("@PWD", DBNull.Value)
        Else
            Param(14) = Dac.Parameter("@PWD", (_DocFilePassword))
        End If

        ' The closing parentheses of both the column list and the VALUES list come with this last
        ' entry, so any new column must be appended before this pair.
        sSql.Append("[transaction_id])")
        sValues.Append("@TRANSID)")

        If String.IsNullOrEmpty(TransactionID) Then
            Param(15) = Dac.Parameter("@TRANSID", DBNull.Value)
        Else
            Param(15) = Dac.Parameter("@TRANSID", (TransactionID))
        End If

        ' Produces text of the form INSERT INTO PDFLInk ([ClientNo],...,[transaction_id])
        ' VALUES(@ClientNo,...,@TRANSID).
        sSql.Append(sValues.ToString())

        ' The value returned by ExecNonQueryParam becomes the new _Refno, so a later Save takes
        ' the update path only if that value is non-zero.
        _Refno = Dac.ExecNonQueryParam(sSql.ToString, Param)

    End Function

    ''' <summary>
    ''' Deletes the row by its key and then resets _Refno to 0, so a later Save on the same object
    ''' inserts it again as a new row.
    ''' </summary>
    Public Function Delete()

        Dac.ExecNonQuery(("Delete from PDFLINK where Refno = " & _Refno).ToString)
        _Refno = 0
    End Function


    ''' <summary>
    ''' Fills any missing GUIDs before writing, because both write paths read _OtherGUIDs, and then
    ''' chooses insert or update by _Refno.
    ''' </summary>
    Public Sub Save()

        Dim oCBLL As New ClientStoreBLL
        ' The GUIDs are loaded only when none are set, so values assigned by the caller are kept;
        ' the second argument False is passed as given.
        If _OtherGUIDs Is Nothing Then
            OtherGUIDs = oCBLL.getClientGUIDValues(_ClientNo, False)
        End If
        ' 0 marks a record that is not yet stored: a new object with Refno 0 goes to InsertData,
        ' while one loaded with Refno 42 goes to UpdateData.
        If _Refno = 0 Then
            InsertData()
        Else
            UpdateData()
        End If
    End Sub

End Class
