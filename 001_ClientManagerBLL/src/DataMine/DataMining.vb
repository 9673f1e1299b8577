' Defines data-mine table classes, each describing one source table. Each constructor stores the
' table and display names, creates the column collection and calls Init. Init registers
' DataMineField entries (code, column alias, label) plus the primary and foreign keys. GetData
' runs a fixed SELECT through Dac.ExecDataTable; its column aliases must match the field names
' registered in Init, and it then names the returned table. Every table class registers CompanyKey
' as a foreign key. The service table has a second, per-service-name boolean mode, and
' FilterCondition is a plain holder of four values.
Imports System.Data.SqlClient
Imports DAC_DAL

Namespace DataMine
#Region "Table Structures"

#Region "DataMineTable Officer"
''' <summary>
''' Officer rows tied to a company through CompanyKey and to a person reference through PersonKey,
''' restricted to companies that are not individuals or sole traders.
''' </summary>
Public Class DataMineTableOfficer
    Inherits DataMineTable

    Public Sub New(ByVal pTableName As String, ByVal pDisplayName As String)
        sTableName = pTableName
        sDisplayName = pDisplayName
        lstColumns = New DataMineFieldCollection(Me)
        ' Init must run after lstColumns is created, because Init adds fields to that collection;
        ' the other table classes keep the same order for the same reason.
        Init()
    End Sub


    Public Overloads Overrides Function GetData() As DataTable
        Dim dtRet As DataTable

        ' The nested iif turns OfficerTypeID into a label. For example, 2 gives 'Director' and 9
        ' gives 'PSC', while 0, Null, 3, 7 and any code not listed give an empty string. The
        ' EXISTS clause keeps only officers whose CompanyID matches a clientstore refno whose type
        ' is neither 'individual' nor 'sole trader', so officers with no matching client row are
        ' dropped.
        dtRet = Dac.ExecDataTable("SELECT " & _
        "O.[CVOfficerID] AS [OfficerKey], " & _
        "O.[PersonName] AS [CVOfficers_PersonName], " & _
        "O.[CompanyID] AS [CompanyKey], " & _
        "O.[Officerrefno] AS [PersonKey], " & _
        "iif(O.[OfficerTypeID] = 0 OR O.[OfficerTypeID] Is Null, '', " & _
        "iif(O.[OfficerTypeID] = 1 , 'Secretary', " & _
        "iif(O.[OfficerTypeID] = 2 , 'Director', " & _
        "iif(O.[OfficerTypeID] = 3 , '', " & _
        "iif(O.[OfficerTypeID] = 4 , 'Member', " & _
        "iif(O.[OfficerTypeID] = 5 , 'Shareholder', " & _
        "iif(O.[OfficerTypeID] = 6 , 'Partner', " & _
        "iif(O.[OfficerTypeID] = 7 , '', " & _
        "iif(O.[OfficerTypeID] = 8 , 'Trustee', " & _
        "iif(O.[OfficerTypeID] = 9 , 'PSC', '')))))))))) AS [CVOfficers_Type], " & _
        "O.[DateAppointed] AS [CVOfficers_DateAppointed], " & _
        "O.[DateResigned] AS [CVOfficers_DateResigned], " & _
        "O.[DateOfBirth] AS [CVOfficers_DateOfBirth] " & _
        "FROM [CVOfficers] AS O " & _
        "WHERE EXISTS (SELECT * FROM clientstore c WHERE c.refno = o.companyid AND NOT(c.type = 'individual' OR c.type = 'sole trader'))")
        ' A Nothing result is passed back unchanged; only a real table gets a name.
        If (Not (dtRet) Is Nothing) Then
            ' The fixed name does not come from sTableName, so it holds whatever name the
            ' constructor was given.
            dtRet.TableName = "CVOfficers"
        End If
        Return dtRet
    End Function

    Public Overloads Overrides Sub Init()

        ' Each second argument must equal an alias in GetData's SELECT. The fields with an empty
        ' label (O1, O2 and O8) carry the three key columns rather than display data.
        lstColumns.Add(New DataMineField("O1", "OfficerKey", ""))

        lstColumns.Add(New DataMineField("O2", "CompanyKey", ""))
        lstColumns.Add(New DataMineField("O3", "CVOfficers_PersonName", "Officer Name"))
        lstColumns.Add(New DataMineField("O4", "CVOfficers_Type", "Officer Type"))
        lstColumns.Add(New DataMineField("O5", "CVOfficers_DateAppointed", "Officer Appointed Date"))
        lstColumns.Add(New DataMineField("O6", "CVOfficers_DateResigned", "Officer Resigned Date"))
        lstColumns.Add(New DataMineField("O7", "CVOfficers_DateOfBirth", "Officer Date of Birth"))

        lstColumns.Add(New DataMineField("O8", "PersonKey", ""))


        'Primary Key
        sPrimaryKey = "OfficerKey"

        'ForeignKeys
        lstForeignKeys.Add("CompanyKey")
        ' PersonKey is the Officerrefno column, a second foreign key besides CompanyKey.
        lstForeignKeys.Add("PersonKey")

    End Sub

End Class
#End Region

#Region "DataMineTable Communication"
''' <summary>
''' Communication rows keyed by their Refno and linked to a company through ClientNo.
''' </summary>
Public Class DataMineTableCommunication
    Inherits DataMineTable

    Public Sub New(ByVal pTableName As String, ByVal pDisplayName As String)
        sTableName = pTableName
        sDisplayName = pDisplayName
        lstColumns = New DataMineFieldCollection(Me)
        Init()
    End Sub

    Public Overloads Overrides Function GetData() As DataTable
        Dim dtRet As DataTable

        ' There is no WHERE clause, so every communication row is loaded.
        dtRet = Dac.ExecDataTable("SELECT " & _
        "CM.[Refno] AS [CommunicationKey], " & _
        "CM.[ClientNo] AS [CompanyKey], " & _
        "CM.[Communication] AS [Communications_Communication], " & _
        "CM.[DateOfComm] AS [Communications_DateOfComm] " & _
        "FROM [COMMUNICATIONS] AS CM")

        If (Not (dtRet) Is Nothing) Then
            dtRet.TableName = "Communications"
        End If

        Return dtRet
    End Function

    Public Overloads Overrides Sub Init()

        lstColumns.Add(New DataMineField("D1", "CommunicationKey", ""))
        lstColumns.Add(New DataMineField("D2", "CompanyKey", ""))

        lstColumns.Add(New DataMineField("D3", "Communications_Communication", "Communication"))
        lstColumns.Add(New DataMineField("D4", "Communications_DateOfComm", "Created"))


        'Primary Key
        sPrimaryKey = "CommunicationKey"

        'ForeignKeys
        lstForeignKeys.Add("CompanyKey")

    End Sub

End Class
#End Region

#Region "DataMineTableService"
''' <summary>
''' Works in two modes. With the two-argument constructor, ValueName stays Nothing, and GetData
''' returns full service rows using the fields from Init(). With three arguments, Init(True)
''' registers only CompanyKey, and GetData returns one row per client that holds the named service.
''' LanviriaBoolean, False by default, chooses which boolean query runs and which Lanviria value it
''' filters on.
''' </summary>
Public Class DataMineTableService
    Inherits DataMineTable

    Private _ValueName As String
    Private m_Lanviriabool As Boolean

    Property ValueName() As String
        Get
            Return _ValueName
        End Get
        Set(ByVal value As String)
            _ValueName = value
        End Set
    End Property

    Property LanviriaBoolean() As Boolean
        Get
            Return m_Lanviriabool
        End Get
        Set(ByVal value As Boolean)
            m_Lanviriabool = value
        End Set
    End Property

    Public Sub New(ByVal pTableName As String, ByVal pDisplayName As String)
        sTableName = pTableName
        sDisplayName = pDisplayName
        lstColumns = New DataMineFieldCollection(Me)
        Init()
    End Sub

    Public Sub New(ByVal pTableName As String, ByVal pDisplayName As String, ByVal sValueName As String)
        sTableName = pTableName
        sDisplayName = pDisplayName
        lstColumns = New DataMineFieldCollection(Me)
        Me.ValueName = sValueName
        Init(True)
    End Sub

    ''' <summary>
    ''' Only Nothing leads to the full-row query; an empty ValueName still counts as set and goes to
    ''' a boolean query.
    ''' </summary>
    Public Overloads Overrides Function GetData() As DataTable
        If Not ValueName Is Nothing Then
            If LanviriaBoolean Then
                Return GetServiceBooleanTableLanviria()
            Else
                Return GetServiceBooleanTable()
            End If
        Else
            Return GetServiceDataTable()
        End If
    End Function

    ''' <summary>
    ''' Reached from GetData only when ValueName is Nothing. In VB, Nothing concatenates as empty
    ''' text, so the iif column is named [Services_] and compares ServiceName with an empty literal.
    ''' </summary>
    Private Function GetServiceDataTable() As DataTable
        Dim dtRet As DataTable
        Dim SsQl As String
        ' Doubling single quotes lets the value sit inside a quoted SQL literal; a value such as
        ' A'B becomes A''B.
        Dim sSafeValue As String = Replace(Me.ValueName, "'", "''")

        SsQl = "SELECT "
        SsQl = SsQl & "S.[Refno] AS [ServiceKey], "
        SsQl = SsQl & "S.[ClientNo] AS [CompanyKey], "
        SsQl = SsQl & "S.[ServiceName] AS [Services_Name], "
        SsQl = SsQl & "iif(S.[ServiceName] = '" & sSafeValue & "', 'True', 'False') AS [Services_" & Me.ValueName & "], "
        SsQl = SsQl & "S.[YEAR] AS [Services_Period], "
        SsQl = SsQl & "S.[sStartDate] AS [Services_StartDate], "
        SsQl = SsQl & "S.[sDateComplete] AS [Services_DateComplete] "

        ' Nothing and "" compare equal in VB, so both take the Else branch and load every service
        ' row; a non-empty name limits the rows to that service.
        If Me.ValueName <> "" Then
            SsQl = SsQl & "FROM [Services] AS S WHERE s.[ServiceName] = '" & sSafeValue & "'"
        Else
            SsQl = SsQl & "FROM [Services] AS S"
        End If

        dtRet = Dac.ExecDataTable(SsQl)

        If Not (dtRet Is Nothing) Then
            If Not (Me.ValueName Is Nothing) Then
                dtRet.TableName = "Services_" & Me.ValueName
            Else
                dtRet.TableName = "Services"
            End If
        End If

        Return dtRet
    End Function

    ''' <summary>
    ''' Because the WHERE already requires ServiceName to equal the value, the iif column is 'True'
    ''' in every returned row. Clients without the service are missing from the result rather than
    ''' appearing with 'False'.
    ''' </summary>
    Public Function GetServiceBooleanTable() As DataTable
        Dim dtRet As DataTable
        Dim SsQl As String
        Dim sSafeValue As String = Replace(Me.ValueName, "'", "''")

        SsQl = "SELECT "
        SsQl = SsQl & "S.[ClientNo] AS [CompanyKey], "
        SsQl = SsQl & "iif(S.[ServiceName] = '" & sSafeValue & "', 'True', 'False') AS [Services_" & Me.ValueName & "] "
        SsQl = SsQl & "FROM [Services] AS S "
        ' The inner join drops services that have no matching ServiceItems row.
        SsQl = SsQl & "INNER JOIN [ServiceItems] si ON s.servicerefno = si.refno "
        ' LanviriaBoolean.ToString inserts the bare word True or False into the SQL.
        SsQl = SsQl & "WHERE s.[ServiceName] = '" & sSafeValue & "' And si.[Lanviria] = " & Me.LanviriaBoolean.ToString & " "
        ' Grouping collapses repeats: a client with three matching service rows yields one row,
        ' which lets CompanyKey act as the primary key.
        SsQl = SsQl & "GROUP BY s.[ClientNo], s.[ServiceName] "

        dtRet = Dac.ExecDataTable(SsQl)

        If Not (dtRet Is Nothing) Then
            If Not (Me.ValueName Is Nothing) Then
                dtRet.TableName = "Services_" & Me.ValueName
            End If
        End If

        Return dtRet
    End Function

    ''' <summary>
    ''' Differs from GetServiceBooleanTable only in the _key suffix. GetData calls it only when
    ''' LanviriaBoolean is True, so through GetData the filter keeps items whose Lanviria is True.
    ''' </summary>
    Public Function GetServiceBooleanTableLanviria() As DataTable
        Dim dtRet As DataTable
        Dim SsQl As String
        Dim sSafeValue As String = Replace(Me.ValueName, "'", "''")

        SsQl = "SELECT "
        SsQl = SsQl & "S.[ClientNo] AS [CompanyKey], "
        ' The column always gets the _key suffix, but the table name gets it only when
        ' LanviriaBoolean is True (see below).
        SsQl = SsQl & "iif(S.[ServiceName] = '" & sSafeValue & "', 'True', 'False') AS [Services_" & Me.ValueName & "_key] "
        SsQl = SsQl & "FROM [Services] AS S "
        SsQl = SsQl & "INNER JOIN [ServiceItems] si ON s.servicerefno = si.refno "
        SsQl = SsQl & "WHERE s.[ServiceName] = '" & sSafeValue & "' And si.[Lanviria] = " & Me.LanviriaBoolean.ToString & " "
        SsQl = SsQl & "GROUP BY s.[ClientNo], s.[ServiceName] "

        dtRet = Dac.ExecDataTable(SsQl)

        If Not (dtRet Is Nothing) Then
            If Not (Me.ValueName Is Nothing) Then
                ' Through GetData this test always takes the True arm; the Else arm is reached
                ' only when the method is called directly with LanviriaBoolean False.
                If LanviriaBoolean Then
                    dtRet.TableName = "Services_" & Me.ValueName & "_key"
                Else
                    dtRet.TableName = "Services_" & Me.ValueName
                End If

            End If
        End If

        Return dtRet
    End Function

    ''' <summary>
    ''' These fields serve the full-row mode; the iif column from GetServiceDataTable is not
    ''' registered here.
    ''' </summary>
    Public Overloads Overrides Sub Init()

        lstColumns.Add(New DataMineField("S1", "ServiceKey", ""))
        lstColumns.Add(New DataMineField("S2", "CompanyKey", ""))
        lstColumns.Add(New DataMineField("S3", "Services_Name", "Description"))
        lstColumns.Add(New DataMineField("S4", "Services_Period", "Period"))
        lstColumns.Add(New DataMineField("S5", "Services_StartDate", "Date Started"))
        lstColumns.Add(New DataMineField("S6", "Services_DateComplete", "Date Completed"))


        'Primary Key
        sPrimaryKey = "ServiceKey"

        'ForeignKeys
        lstForeignKeys.Add("CompanyKey")

    End Sub

    ''' <summary>
    ''' Boolean mode starts with CompanyKey alone, used as both primary and foreign key because each
    ''' query returns one row per client. SetJobField adds the value columns afterwards.
    ''' </summary>
    Public Overloads Sub Init(ByVal bServicetype As Boolean)

        lstColumns.Add(New DataMineField("ST1", "CompanyKey", ""))

        'Primary Key
        sPrimaryKey = "CompanyKey"

        'ForeignKeys
        lstForeignKeys.Add("CompanyKey")

    End Sub

    Public Sub SetJobField(ByVal iIndex As Integer, ByVal sName As String)

        Dim DMF As DataMineField

        ' For example, iIndex 2 and sName "VAT" give code ST2, column Services_VAT and label VAT.
        ' ST1 is already used by the CompanyKey field from Init(True).
        DMF = New DataMineField("ST" & iIndex.ToString, "Services_" & sName, sName)

        lstColumns.Add(DMF)
    End Sub

    ''' <summary>
    ''' Lets the field differ from its label. For example, sField "VAT_key" with display "VAT" maps
    ''' to the Services_VAT_key column from the lanviria query.
    ''' </summary>
    Public Sub SetJobField(ByVal iIndex As Integer, ByVal sField As String, ByVal sDisplay As String)

        Dim DMF As DataMineField

        DMF = New DataMineField("ST" & iIndex.ToString, "Services_" & sField, sDisplay)

        lstColumns.Add(DMF)
    End Sub

End Class
#End Region

#Region "DataMineTable Distributions"
''' <summary>
''' Distribution group rows linked to a company through ClientNo.
''' </summary>
Public Class DataMineTableDistribution
    Inherits DataMineTable

    Public Sub New(ByVal pTableName As String, ByVal pDisplayName As String)
        sTableName = pTableName
        sDisplayName = pDisplayName
        lstColumns = New DataMineFieldCollection(Me)
        Init()
    End Sub

    Public Overloads Overrides Function GetData() As DataTable
        Dim dtRet As DataTable

        ' The inner join with TemplateLetter on grouprefno leaves out groups that have no matching
        ' TemplateLetter row.
        dtRet = Dac.ExecDataTable("SELECT " & _
        "D.[Refno] AS [DistributionKey], " & _
        "D.[ClientNo] AS [CompanyKey], " & _
        "D.[GroupName] AS [Distributions_Name] " & _
        "FROM [Groups] D INNER JOIN TemplateLetter tl  ON D.grouprefno = tl.refno ")

        If (Not (dtRet) Is Nothing) Then
            dtRet.TableName = "Distributions"
        End If

        Return dtRet
    End Function

    Public Overloads Overrides Sub Init()

        lstColumns.Add(New DataMineField("DG1", "DistributionKey", ""))
        lstColumns.Add(New DataMineField("DG2", "CompanyKey", ""))
        lstColumns.Add(New DataMineField("DG3", "Distributions_Name", "Group Name"))


        'Primary Key
        sPrimaryKey = "DistributionKey"

        'ForeignKeys
        lstForeignKeys.Add("CompanyKey")
    End Sub

End Class
#End Region

#End Region

#Region "Data Mine Support Classes"
''' <summary>
''' Plain holder of two operator strings, a value string and a column number; it has no logic, and
''' nothing here checks or combines the values.
''' </summary>
Public Class FilterCondition
    Private _ConditionOperator As String
    Private _LogicalOperator As String
    Private _FieldValue As String
    Private _ColumnNumber As Integer

    Public Property ConditionOperator() As String
        Get
            Return _ConditionOperator
        End Get
        Set(ByVal value As String)
            _ConditionOperator = value
        End Set
    End Property

    Public Property LogicalOperator() As String
        Get
            Return _LogicalOperator
        End Get
        Set(ByVal value As String)
            _LogicalOperator = value
        End Set
    End Property

    Public Property FieldValue() As String
        Get
            Return _FieldValue
        End Get
        Set(ByVal value As String)
            _FieldValue = value
        End Set
    End Property

    Public Property ColumnNumber() As Integer
        Get
            Return _ColumnNumber
        End Get
        Set(ByVal value As Integer)
            _ColumnNumber = value
        End Set
    End Property

End Class
#End Region

End Namespace
