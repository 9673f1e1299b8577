' Keeps one share certificate record: its printed details, the share allocations it covers, and
' shareholder details looked up for printing. Callers add allocations with SetShareAllocation
' first, because MemberName, the share and payment totals, the address lookup and the joint holder
' lookup all read that list, mostly its first entry. Save writes the record: a new certificate is
' inserted and each allocation in the list is linked to the returned reference, while an existing
' one only gets its cancelled flag and notes changed. SetDetailsForShareHoldings needs the
' constructor that takes a Company.
Imports System.Text
Imports DAC_DAL.Dac

Public Class ShareCertificate
#Region " Global Vars "
    Private fRefno As Long
    Private fMemberName As String
    Private fAddress As Address
    ''' <summary>
    ''' Holds the style passed to SetShareholderAddressDetails; this class only stores it and
    ''' returns it through GetAddressStyle.
    ''' </summary>
    Private fAddressStyle As Int16
    Private fTotalNumberOfShares As Integer
    Private fShareDetail As String
    Private fJointShareholding As Boolean
    Private fJointShareholderNames As String
    Private fMainShareholderName As String

    Private fCompany As Company
    Private fShareCapital As ClsShareList.ShareClass

    ''' <summary>
    ''' Every certificate holds one shared list created in the constructor, so it is never Nothing
    ''' and callers see the same list through ListShareAllocations and GetShareAllocations.
    ''' </summary>
    Private fLstShareAllocations As List(Of ClsShareAllocated.ShareAllotted)

#End Region

#Region " Properties "
    Property Refno() As Long
        Get
            Return fRefno
        End Get
        Set(ByVal value As Long)
            fRefno = value
        End Set
    End Property

    ''' <summary>
    ''' The numeric value is what gets stored in signed_by, so reordering or renumbering these
    ''' members changes how saved rows read back.
    ''' </summary>
    Enum SignedByType As Integer
        TwoDirectors = 0
        DirectorAndSecretary = 1
        Secretary = 2
        Director = 3
        DirectorPlusWitness = 4
    End Enum

    Public Property SignedBy As ShareCertificate.SignedByType
    Public Property CertificateNo As Integer
    Public Property CertificateDate As Date
    Public Property HasDateGenerated As Boolean
    Public Property FullyPaid As Boolean
    Public Property AmountPaid As String
    Public Property FileLocation As String
    Public Property CommonSealofCompany As Boolean
    Public Property ClientNo As Long
    ''' <summary>
    ''' Zero by default; neither key is read or written by any method here.
    ''' </summary>
    Public Property OfficerKey As Long = 0
    Public Property PersonKey As Long = 0
    Public Property DocFilePassword As String

    Public Property MemberName() As String
        Get
            ' Once any allocation exists, the first allocation's member name replaces whatever was
            ' assigned, so the setter only matters while the list is empty.
            If fLstShareAllocations.Count > 0 Then
                fMemberName = fLstShareAllocations(0).MemberName
            End If
            Return fMemberName
        End Get
        Set(ByVal value As String)

            fMemberName = value
        End Set
    End Property

    ReadOnly Property ListShareAllocations() As List(Of ClsShareAllocated.ShareAllotted)
        Get
            Return fLstShareAllocations
        End Get
    End Property

    ''' <summary>
    ''' Declared without a type, so callers receive an Object; it stays Nothing until
    ''' SetShareholderAddressDetails finds a contact row.
    ''' </summary>
    ReadOnly Property ShareholderAddress()
        Get
            Return fAddress
        End Get
    End Property

    ''' <summary>
    ''' Untyped property: the value is converted to Integer when stored, so a non-numeric value
    ''' fails at run time.
    ''' </summary>
    Property TotalNumberOfShares()
        Get
            Return fTotalNumberOfShares
        End Get
        Set(ByVal value)
            fTotalNumberOfShares = value
        End Set
    End Property

    Property ShareDetail() As String
        Get
            Return fShareDetail
        End Get
        Set(ByVal value As String)
            fShareDetail = value
        End Set
    End Property

    Property Cancelled As Boolean
    Property Notes As String

    ReadOnly Property JointShareHolding() As Boolean
        Get
            Return fJointShareholding
        End Get
    End Property

    ReadOnly Property JointShareHolderNames() As String
        Get
            Return fJointShareholderNames
        End Get
    End Property

    ReadOnly Property MainShareHolderName() As String
        Get
            Return fMainShareholderName
        End Get
    End Property
#End Region

#Region " Constructors "

    Public Sub New()
        fLstShareAllocations = New List(Of ClsShareAllocated.ShareAllotted)
        fMainShareholderName = ""
        fJointShareholderNames = ""
        fJointShareholding = False
    End Sub

    ''' <summary>
    ''' Only this constructor sets the company, which SetDetailsForShareHoldings reads for its
    ''' company number filter.
    ''' </summary>
    Public Sub New(ByVal oComp As Company)
        fLstShareAllocations = New List(Of ClsShareAllocated.ShareAllotted)
        fMainShareholderName = ""
        fJointShareholderNames = ""
        fJointShareholding = False
        fCompany = oComp
    End Sub

#End Region

#Region " Procedures "

    ''' <summary>
    ''' Allocations are appended as given; nothing checks for duplicates, so adding one twice counts
    ''' it twice in the totals.
    ''' </summary>
    Sub SetShareAllocation(ByVal oShareAllocation As ClsShareAllocated.ShareAllotted)
        fLstShareAllocations.Add(oShareAllocation)
    End Sub

    Sub SetShareCapital(ByVal oShareCap As ClsShareList.ShareClass)
        fShareCapital = oShareCap
    End Sub

    Function GetShareAllocations() As List(Of ClsShareAllocated.ShareAllotted)
        Return fLstShareAllocations
    End Function

    Function GetShareCapital() As ClsShareList.ShareClass
        Return fShareCapital
    End Function

    ''' <summary>
    ''' Records the file path first so the insert stores it; on an existing certificate the path is
    ''' not written.
    ''' </summary>
    Sub Save(ByVal sFile As String)
        '!!NOTE: THERE IS NO EDIT FUNCTION ... WE MUST PRINT A NEW 
        '!!NOTE: SINCE THIS VERSION CONTAINS THE LATEST INFO

        Me.FileLocation = sFile
        SaveShareDetailToDb()
    End Sub

    Private Sub SaveShareDetailToDb()
        'Template/Content
        'DateGen: 
        'CertNo:
        'FilePath:
        'SignedBy:
        'ClientNo:
        'MemName:
        'NumbSh: 
        'ShareDetail:              
        Dim sSQL As New System.Text.StringBuilder
        ' Eleven slots, indices 0 to 10, one for each insert placeholder.
        Dim Args(10) As System.Data.Common.DbParameter

        ' Normalised so the Length test below cannot hit Nothing.
        If Me.DocFilePassword Is Nothing Then Me.DocFilePassword = ""

        Args(0) = Parameter("@DATEGEN", Me.CertificateDate)
        Args(1) = Parameter("@CERTNO", Me.CertificateNo)
        Args(2) = Parameter("@FILEPATH", Me.FileLocation)
        Args(3) = Parameter("@SIGNEDBY", Me.SignedBy)
        Args(4) = Parameter("@CLIENTNO", Me.ClientNo)
        Args(5) = Parameter("@MEMNAME", Me.MemberName)
        Args(6) = Parameter("@NOSHARES", Me.TotalNumberOfShares)
        Args(7) = Parameter("@SHAREDETAIL", Me.ShareDetail)
        Args(8) = Parameter("@CANCEL", Me.Cancelled)
        Args(9) = Parameter("@NOTES", Me.Notes)
        ' An empty password is stored as a database null rather than an empty string.
        If Me.DocFilePassword.Length > 0 Then
            Args(10) = Parameter("@PWD", Me.DocFilePassword)
        Else
            Args(10) = Parameter("@PWD", DBNull.Value)
        End If

        ' A zero Refno marks a certificate that has never been saved, so it takes the insert path.
        If Me.Refno = 0 Then
            '--Adding New Certificate

            sSQL.Append("INSERT INTO ShareCertificate (date_generated, cert_number, filepath, signed_by, client_no, member_name, total_no_shares, share_detail, cancelled, notes, docfile_password)")
            sSQL.Append("VALUES (@DATEGEN, @CERTNO, @FILEPATH, @SIGNEDBY, @CLIENTNO, @MEMNAME, @NOSHARES, @SHAREDETAIL, @CANCEL, @NOTES, @PWD)")

            Dim sExec As String
            sExec = sSQL.ToString

            Try
                Dim iRefno As Long

                Dim oShareAlloc As ClsShareAllocated.ShareAllotted
                ' The value returned by the insert call becomes this certificate's Refno, so a
                ' later Save takes the update path.
                iRefno = ExecNonQueryParam(sExec, Args)
                Me.Refno = iRefno

                ' Each allocation in the list gets share_cert_id set to the new reference; with an
                ' empty list only the certificate row is written.
                For Each oShareAlloc In fLstShareAllocations
                    'we need to update the corresponding share allocation with a certificate ref
                    sExec = "UPDATE coshareallotment SET share_cert_id = " & iRefno.ToString & " WHERE ref_no = " & oShareAlloc.Refno.ToString
                    ExecNonQuery(sExec)
                Next
                Exit Sub
            Catch ex As Exception
                Throw ex
            End Try
        Else
            'we cannot actually just update... because this is a file... lol
            '

            Dim sCancelled As String
            ' The flag goes into the SQL text as -1 for true and 0 for false rather than as a
            ' parameter.
            If Me.Cancelled Then
                sCancelled = "-1"
            Else
                sCancelled = "0"
            End If

            sSQL.Append("UPDATE sharecertificate SET cancelled = " & sCancelled & ", ")
            sSQL.Append("notes = @NOTES ")
            sSQL.Append("WHERE refno = " & Me.Refno.ToString)

            Dim UpdateArgs(0) As System.Data.Common.DbParameter
            ' Only the notes are passed as a parameter here, with Nothing turned into an empty
            ' string.
            UpdateArgs(0) = Parameter("@NOTES", If(Me.Notes, ""))

            Dim sExec As String
            sExec = sSQL.ToString
            Try
                Dim iRef As Long
                iRef = ExecNonQueryParam(sExec, UpdateArgs)
                Exit Sub
            Catch ex As Exception
                Throw ex
            End Try
        End If

    End Sub

    Sub Save()
        SaveShareDetailToDb()
    End Sub

    ''' <summary>
    ''' Adds onto the current total without resetting it first, so a second call, or a total already
    ''' assigned, is added to again; for example two allocations of 100 and 50 raise a total of 0 to
    ''' 150.
    ''' </summary>
    Sub SetTotalNumberOfShares()
        Dim oShareAlloc As ClsShareAllocated.ShareAllotted
        For Each oShareAlloc In fLstShareAllocations
            fTotalNumberOfShares += oShareAlloc.NumberofShares
        Next
    End Sub

    ''' <summary>
    ''' Sums AmountPayable over every allocation; with no allocations the result is 0.
    ''' </summary>
    Function GetTotalPayable() As Double
        Dim iTotal As Double
        Dim SAllotment As ClsShareAllocated.ShareAllotted
        For Each SAllotment In Me.fLstShareAllocations
            iTotal += SAllotment.AmountPayable
        Next

        Return iTotal

    End Function

    ''' <summary>
    ''' Same walk as GetTotalPayable but summing TotalPaid, so the two can be compared to see what
    ''' is still owed.
    ''' </summary>
    Function GetTotalPaid() As Double
        Dim iTotal As Double
        Dim SAllotment As ClsShareAllocated.ShareAllotted
        For Each SAllotment In Me.fLstShareAllocations
            iTotal += SAllotment.TotalPaid
        Next

        Return iTotal
    End Function

    ''' <summary>
    ''' The style is stored even when no allocation exists and nothing is looked up.
    ''' </summary>
    Sub SetShareholderAddressDetails(ByVal iStyle As Int16)
        Me.fAddressStyle = iStyle

        'we read the address of first member
        Dim sSQL As String
        Dim dt As DataTable
        Dim iMemNo As Integer
        Dim row As Object

        If Me.fLstShareAllocations.Count > 0 Then
            iMemNo = Me.fLstShareAllocations(0).MemberNo

            ' Uses the first allocation's MemberNo as the contact's clientno, with the country
            ' name taken from the joined country codes table.
            sSQL = String.Format("SELECT * FROM contact c LEFT OUTER JOIN countrycodes cc ON cc.code = c.[1country] WHERE c.clientno = {0}", iMemNo)

            Try
                dt = ExecDataReader(sSQL, False)

                If dt.Rows.Count > 0 Then
                    For Each row In dt.Rows
                        ' A new Address is built for each returned row, so if several rows match,
                        ' the last one wins; with no rows the address stays as it was.
                        Me.fAddress = New Address
                        ' Null columns become empty strings, so each address part is a string and
                        ' never DBNull.
                        Me.fAddress.Premise = IIf(IsDBNull(row("1Address1")), "", row("1Address1"))
                        Me.fAddress.Street = IIf(IsDBNull(row("1Address2")), "", row("1Address2"))
                        Me.fAddress.Town = IIf(IsDBNull(row("1Address3")), "", row("1Address3"))
                        Me.fAddress.County = IIf(IsDBNull(row("1Address4")), "", row("1Address4"))
                        Me.fAddress.Postcode = IIf(IsDBNull(row("1Postcode")), "", row("1Postcode"))
                        Me.fAddress.Country = IIf(IsDBNull(row("country")), "", row("country"))
                    Next
                End If

            Catch ex As Exception
                Throw ex
            End Try

        End If
    End Sub

    Public Function GetAddressStyle() As Int16
        Return fAddressStyle
    End Function

    ''' <summary>
    ''' Returns True when the delete runs, and any error is rethrown, so False is never returned;
    ''' allocations linked to this reference are not touched.
    ''' </summary>
    Function Delete() As Boolean
        Dim sSQL As String
        sSQL = "DELETE FROM ShareCertificate WHERE refno = " & Me.Refno.ToString

        Try
            ExecNonQuery(sSQL)
            Return True

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Does nothing when there are no allocations, leaving the main name empty and joint holding
    ''' False.
    ''' </summary>
    Sub SetDetailsForShareHoldings()
        Dim sSQL As String
        Dim iClientNo As Long

        Dim sb As New StringBuilder

        If ListShareAllocations.Count > 0 Then
            ' The first allocation's Officer_No is matched against CVOfficerID to find joint
            ' holder names.
            iClientNo = ListShareAllocations(0).Officer_No
            fMainShareholderName = ListShareAllocations(0).MemberName
            sb.Append(
                "SELECT csh.Forename, csh.Surname, cvo.OfficerRefno, csh.company_no ")
            sb.Append(
                "FROM coJointShareHoldingNames csh INNER JOIN CVOfficers cvo ON csh.Member_No = cvo.cvofficerid ")
            sb.Append(
                "WHERE cvo.CVOfficerID = " & iClientNo.ToString & " and csh.company_no = " & fCompany.Refno.ToString)

            sSQL = sb.ToString
            Dim dt As DataTable
            Dim dr As Data.DataRow

            Try
                dt = ExecDataReader(sSQL, False)

                ' Any matching row marks the holding as joint.
                If dt.Rows.Count > 0 Then
                    fJointShareholding = True
                    For Each dr In dt.Rows
                        ' Names are built as "Forename Surname" joined by ", ", so two rows give
                        ' "A B, C D"; the field is not cleared first, so calling this again
                        ' appends the same names again.
                        If fJointShareholderNames.Length > 0 Then
                            fJointShareholderNames = fJointShareholderNames + ", " + dr("forename") + " " + dr("surname")
                        Else
                            fJointShareholderNames = fJointShareholderNames + dr("forename") + " " + dr("surname")
                        End If

                    Next
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End If

    End Sub
#End Region

End Class
