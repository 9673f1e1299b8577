' Builds and keeps a shared catalogue of data-mine tables, each describing its fields and able to
' load its own rows. clsDataMineManager.AvailableDataMineTableList creates five fixed tables plus
' one service table per service item, then copies them into the shared ListofDataMineTables;
' GetDataMineTable only finds tables after that list has been filled. Each concrete table's
' constructor creates its DataMineFieldCollection with itself as parent and then runs Init, and
' the collection's Add stamps every field with that table and the table's display name as group.
' RootSection, BranchSection and LeafSection are plain nodes for a tree of iSection items.
Imports DAC_DAL

Namespace DataMine
''' <summary>
''' All members are Shared, so every caller in the application domain reads and changes the same
''' table list.
''' </summary>
Public Class clsDataMineManager

    ''' <summary>
    ''' Starts empty, so GetDataMineTable returns Nothing until AvailableDataMineTableList or one of
    ''' the Add methods has run. AddTableList replaces its contents, while AddNewServiceTable
    ''' appends to them.
    ''' </summary>
    Public Shared Property ListofDataMineTables() As List(Of DataMineTable) = New List(Of DataMineTable)

    ''' <summary>
    ''' Adds the tables in a fixed order: client, officer, communication, the general services
    ''' table, distribution, and then one table per service item in the order the service list
    ''' returns them. The result also becomes the shared list, so a call here discards any tables
    ''' appended earlier through AddNewServiceTable.
    ''' </summary>
    Public Shared Function AvailableDataMineTableList() As List(Of DataMineTable)

        Dim lstServiceItems As List(Of clsServiceItem) = clsServiceManager.GetServiceItemList(ServiceItemFor.Both)

        Dim serviceTableCount As Integer

        Dim thetableName As String

        Dim lstDMT As New List(Of DataMineTable)

        With lstDMT

            ' The first argument is the table name that GetDataMineTable matches on. The second is
            ' the name shown to the user, and it becomes the group name of every field in that
            ' table.
            .Add(New DataMineTableClient("Clientstore", "Client"))
            .Add(New DataMineTableOfficer("CVOfficers", "Officer"))
            .Add(New DataMineTableCommunication("Communications", "Communication"))
            .Add(New DataMineTableService("Services", "Job"))
            .Add(New DataMineTableDistribution("Distributions", "Distribution"))

            'add Service tables
            For xx = 0 To lstServiceItems.Count - 1
                'Change Service Table Name
                Dim sName As clsServiceItem = lstServiceItems(xx)
                ' Numbering starts at 2 and follows the position in the service list. The first
                ' service item gets 2, the second 3, and so on. The number is passed on as the
                ' first argument of SetJobField.
                serviceTableCount = (xx + 2)
                If sName.Lanviria = True Then
                    ' With Lanviria set, the table name gets "_key" appended. For example, service
                    ' "VAT" becomes table "Services_VAT_key", while its display name stays "VAT".
                    thetableName = sName.ServiceName & "_key"
                Else
                    thetableName = sName.ServiceName
                End If

                ' The table name is "Services_" followed by thetableName. For example, a service
                ' "Payroll" without Lanviria becomes "Services_Payroll". The display name and the
                ' third argument always take the bare service name.
                Dim oDMTService As New DataMineTableService("Services" & "_" & thetableName, sName.ServiceName, sName.ServiceName)
                ' The same flag that chose the table name also picks the field name given to
                ' SetJobField and the value of LanviriaBoolean. This keeps all three consistent
                ' for one service.
                If sName.Lanviria = True Then
                    oDMTService.SetJobField(serviceTableCount, sName.ServiceName & "_key", sName.ServiceName)
                    oDMTService.LanviriaBoolean = True
                Else
                    oDMTService.SetJobField(serviceTableCount, sName.ServiceName, sName.ServiceName)
                    oDMTService.LanviriaBoolean = False
                End If
                .Add(oDMTService)
            Next

        End With
        ' AddRange copies the table references into the shared list. Adding to or removing from
        ' the returned list later leaves the shared list as it is, but a change made to one of the
        ' table objects shows through both lists.
        AddTableList(lstDMT)

        Return lstDMT

    End Function

    ''' <summary>
    ''' Builds a fresh table named "Services", shown as "Job", with the field's FieldName as the
    ''' third argument. Because the fixed "Services" table may already be in the list and
    ''' GetDataMineTable returns the first match, a lookup by "Services" can still return the
    ''' earlier table.
    ''' </summary>
    Public Shared Sub AddNewServiceTable(ByVal oField As DataMineField)
        ListofDataMineTables.Add(New DataMineTableService("Services", "Job", oField.FieldName))
    End Sub

    ''' <summary>
    ''' Appends the caller's table as it is, without checking whether another table already has its
    ''' name.
    ''' </summary>
    Public Shared Sub AddNewServiceTable(ByVal oTable As DataMineTableService)
        ListofDataMineTables.Add(oTable)
    End Sub


    ''' <summary>
    ''' Clear followed by AddRange keeps the same list instance, so any reference a caller already
    ''' holds to ListofDataMineTables sees the new contents. A Nothing argument makes AddRange throw
    ''' after Clear has run, which leaves the list empty.
    ''' </summary>
    Public Shared Sub AddTableList(lst As List(Of DataMineTable))
        ListofDataMineTables.Clear()
        ListofDataMineTables.AddRange(lst)
    End Sub

    ''' <summary>
    ''' List.Find returns the first table whose TableName equals the argument, or Nothing when none
    ''' does.
    ''' </summary>
    Public Shared Function GetDataMineTable(sDMTableName As String) As DataMineTable
        Return ListofDataMineTables.Find(
            Function(x)
                Return x.TableName = sDMTableName
            End Function)
    End Function

End Class

''' <summary>
''' The top of a section tree. It does not implement iSection itself, so it can hold sections but
''' cannot be placed inside another section's list.
''' </summary>
Public Class RootSection

    Private sName As String = String.Empty
    Private lstSections As New List(Of iSection)

    Public Property Name() As String
        Get
            Return sName
        End Get
        Set(ByVal value As String)
            sName = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the live list, so callers add or remove children directly on it.
    ''' </summary>
    Public ReadOnly Property Sections() As List(Of iSection)
        Get
            Return lstSections
        End Get
    End Property

    ''' <summary>
    ''' The ToString overrides in this file return the type name. DataMineField.Equals uses that
    ''' string to recognise the type of the object it is compared with.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return "RootSection"
    End Function

End Class

''' <summary>
''' An inner node that has a display name and its own child list, so it can sit inside a RootSection
''' or inside another BranchSection.
''' </summary>
Public Class BranchSection
    Implements iSection

    Private sDisplayName As String = String.Empty
    Private lstSections As New List(Of iSection)

    Public Property DisplayName() As String Implements iSection.DisplayName
        Get
            Return sDisplayName
        End Get
        Set(ByVal value As String)
            sDisplayName = value
        End Set
    End Property

    Public ReadOnly Property Sections() As List(Of iSection)
        Get
            Return lstSections
        End Get
    End Property


    Public Overrides Function ToString() As String
        Return "BranchSection"
    End Function

End Class

''' <summary>
''' An end node that points at a data-mine table by name and at a field through a string index, with
''' a flag carried alongside. Nothing in this class checks that the table or field exists.
''' </summary>
Public Class LeafSection
    Implements iSection

    Private sDisplayName As String = String.Empty
    Private sTableName As String = String.Empty
    Private sFieldIndex As String = String.Empty
    Private bLanviria As Boolean = False

    Public Property LanviriaBool() As Boolean
        Get
            Return bLanviria
        End Get
        Set(ByVal value As Boolean)
            bLanviria = value
        End Set
    End Property

    Public Property DisplayName() As String Implements iSection.DisplayName
        Get
            Return sDisplayName
        End Get
        Set(ByVal value As String)
            sDisplayName = value
        End Set
    End Property

    Public Property TableName() As String
        Get
            Return sTableName
        End Get
        Set(ByVal value As String)
            sTableName = value
        End Set
    End Property

    Public Property FieldIndex() As String
        Get
            Return sFieldIndex
        End Get
        Set(ByVal value As String)
            sFieldIndex = value
        End Set
    End Property

    Public Overrides Function ToString() As String
        Return "LeafSection"
    End Function

End Class

''' <summary>
''' Describes one column a table can return. IndexKey holds the short code such as "C2", and
''' FieldName matches the column alias produced by the table's GetData. The owning table and the
''' group name are set only when the field is added to a DataMineFieldCollection.
''' </summary>
Public Class DataMineField
    Implements iSection

    Private sIndexKey As String
    Private sFieldName As String
    Private dmtTable As DataMineTable
    Private sGroupName As String
    Private sDisplayName As String
    Private dtData As DataTable
    Private sFieldType As String

    ''' <summary>
    ''' Leaves every value as Nothing. Reading TableName on such a field throws until
    ''' SetTableAndGroup has run.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Sub New(ByVal sKey As String, ByVal sName As String, ByVal sName2 As String)
        sIndexKey = sKey
        sFieldName = sName
        sDisplayName = sName2
    End Sub

    Public Sub New(pIndexKey As String, FieldString As String, DisplayString As String, TypeString As String)
        sIndexKey = pIndexKey
        sFieldName = FieldString
        sDisplayName = DisplayString
    End Sub

    Public Property IndexKey() As String
        Get
            Return sIndexKey
        End Get
        Set(ByVal value As String)
            sIndexKey = value
        End Set
    End Property

    Public Property FieldName() As String
        Get
            Return sFieldName
        End Get
        Set(ByVal value As String)
            sFieldName = value
        End Set
    End Property

    Public Property DisplayName() As String Implements iSection.DisplayName
        Get
            Return sDisplayName
        End Get
        Set(ByVal value As String)
            sDisplayName = value
        End Set
    End Property

    ''' <summary>
    ''' Holds a DataTable that callers assign themselves. Nothing in this file fills it.
    ''' </summary>
    Public Property Data() As DataTable
        Get
            Return dtData
        End Get
        Set(ByVal value As DataTable)
            dtData = value
        End Set
    End Property


    ''' <summary>
    ''' Reads through the owning table, so it throws a NullReferenceException if the field was never
    ''' added to a collection.
    ''' </summary>
    Public ReadOnly Property TableName() As String
        Get
            Return dmtTable.TableName
        End Get
    End Property

    Public ReadOnly Property Table() As DataMineTable
        Get
            Return dmtTable
        End Get
    End Property

    ''' <summary>
    ''' Copied from the parent's DisplayName at the time of Add. For example, client fields get
    ''' "Client". Renaming the table afterwards does not update this value.
    ''' </summary>
    Public ReadOnly Property GroupName() As String
        Get
            Return sGroupName
        End Get
    End Property

    ''' <summary>
    ''' Friend scope limits callers to this assembly. In this file the only caller is
    ''' DataMineFieldCollection.Add.
    ''' </summary>
    Friend Sub SetTableAndGroup(ByRef pTable As DataMineTable, pGroupName As String)
        dmtTable = pTable
        sGroupName = pGroupName
    End Sub

    ''' <summary>
    ''' Two fields count as equal when the other object's ToString is "DataMineField" and the
    ''' IndexKeys match, whatever their field names, display names or tables. For example, two
    ''' fields keyed "C2" from different tables compare equal. A Nothing argument returns False.
    ''' </summary>
    Public Overrides Function Equals(obj As Object) As Boolean
        Dim bEquals As Boolean
        If obj Is Nothing Then Return bEquals
        If obj.ToString = "DataMineField" Then
            Dim oDMF2 As DataMineField = CType(obj, DataMineField)
            If Me.IndexKey = oDMF2.IndexKey Then
                bEquals = True
            End If
        End If
        Return bEquals
    End Function

    Public Overrides Function ToString() As String
        Return "DataMineField"
    End Function

End Class


''' <summary>
''' A CollectionBase that holds iSection items, either fields or tables, and remembers the section
''' that owns it.
''' </summary>
Public Class DataMineFieldCollection
    Inherits CollectionBase

    Private dmtParent As iSection

    ''' <summary>
    ''' The parent's DisplayName becomes the group name of each field added later. The parent must
    ''' be a DataMineTable, because Add converts it to one when a field arrives.
    ''' </summary>
    Public Sub New(ByRef pParent As iSection)
        dmtParent = pParent
    End Sub

    ''' <summary>
    ''' A Nothing argument is skipped silently. A field is linked to the parent before it is stored.
    ''' Any other iSection is stored unchanged.
    ''' </summary>
    Public Sub Add(ByVal oSection As iSection)
        If oSection Is Nothing Then Exit Sub
        If TypeOf oSection Is DataMineField Then
            CType(oSection, DataMineField).SetTableAndGroup(dmtParent, dmtParent.DisplayName)
        End If
        List.Add(oSection)
    End Sub

    ''' <summary>
    ''' Valid indexes run from 0 to Count - 1. With Count = 3, the index 3 or -1 throws
    ''' ArgumentException and leaves the list unchanged.
    ''' </summary>
    Public Sub Remove(ByVal index As Integer)
        If index > Count - 1 Or index < 0 Then
            Throw New System.ArgumentException("Index Out Of Range")
        Else
            List.RemoveAt(index)
        End If
    End Sub

    Default Public ReadOnly Property Item(ByVal index As Integer) As iSection
        Get
            Return List(index)
        End Get
    End Property

    ''' <summary>
    ''' Matching trims the key and ignores case, and the first match wins. For example, "
    ''' clientstore_name " finds the field named "Clientstore_Name". Items that are not fields are
    ''' cast to DataMineTable and matched on TableName, so any other kind of item in the list makes
    ''' the lookup throw. The key "Clientstore_TYPE" returns the C71 field, because
    ''' "Clientstore_Type" was added before C7. The result is Nothing when no item matches.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal index As String) As iSection
        Get
            Dim oSystemSection As iSection = Nothing
            For Each s As iSection In List
                If TypeOf (s) Is DataMineField Then
                    If CType(s, DataMineField).FieldName.ToLower.Trim = index.ToLower.Trim Then
                        oSystemSection = s
                        Exit For
                    End If
                Else
                    If CType(s, DataMineTable).TableName.ToLower.Trim = index.ToLower.Trim Then
                        oSystemSection = s
                        Exit For
                    End If
                End If
            Next
            Return oSystemSection
        End Get
    End Property

    ''' <summary>
    ''' Returns a new list, so changes to it do not reach the collection.
    ''' </summary>
    Public Function ToList() As List(Of iSection)
        Return New List(Of iSection)(List.Cast(Of iSection)())
    End Function

    ''' <summary>
    ''' Every item is read as a DataMineField, so a collection that holds tables cannot be searched
    ''' here. Names are compared as they stand, without trimming. For example, " CompanyKey" is not
    ''' found here, although the string indexer finds it.
    ''' </summary>
    Public Function Contains(ByVal sField As String)
        Dim BoolContains As Boolean
        For Each oDMField As DataMineField In List
            If oDMField.FieldName = sField Then
                BoolContains = True
                Exit For
            End If
        Next
        Return BoolContains
    End Function

    Public Overrides Function Equals(obj As Object) As Boolean
        If obj Is Nothing Then Exit Function
        If obj.ToString() = "DataMineFieldCollection" Then
            Dim oDMFC As DataMineFieldCollection = CType(obj, DataMineFieldCollection)
        End If
    End Function

    Public Overrides Function ToString() As String
        Return "DataMineFieldCollection"
    End Function

End Class

''' <summary>
''' Subclasses set the table and display names, create lstColumns with themselves as parent and then
''' call Init. GetData must return columns named after the fields' FieldName values. Columns stays
''' Nothing until a subclass constructor creates it.
''' </summary>
Public MustInherit Class DataMineTable
    Implements iSection

    Protected sTableName As String
    Protected sDisplayName As String
    Protected lstColumns As DataMineFieldCollection
    Protected sPrimaryKey As String
    ''' <summary>
    ''' Initialised at its declaration, so it already exists when a subclass constructor body calls
    ''' Init and adds keys to it.
    ''' </summary>
    Protected lstForeignKeys As List(Of String) = New List(Of String)

    Public MustOverride Function GetData() As DataTable
    Public MustOverride Sub Init()

    Protected Sub New()

    End Sub

    Public Property TableName() As String
        Get
            Return sTableName
        End Get
        Set(ByVal value As String)
            sTableName = value
        End Set
    End Property

    Public Property DisplayName() As String Implements iSection.DisplayName
        Get
            Return sDisplayName
        End Get
        Set(ByVal value As String)
            sDisplayName = value
        End Set
    End Property

    Public ReadOnly Property Columns() As DataMineFieldCollection
        Get
            Return lstColumns
        End Get
    End Property

    Public ReadOnly Property ForeignKeys() As List(Of String)
        Get
            Return lstForeignKeys
        End Get
    End Property

    Public Property PrimaryKey() As String
        Get
            Return sPrimaryKey
        End Get
        Set(ByVal value As String)
            sPrimaryKey = value
        End Set
    End Property

End Class

''' <summary>
''' Create Primary Table
''' </summary>
''' <remarks></remarks>
Public Class DataMineTableClient
    Inherits DataMineTable

    ''' <summary>
    ''' Data Mine Client Table
    ''' </summary>
    ''' <param name="pTableName">Name of the Data Mine table</param>
    ''' <param name="pDisplayName">Display Name of Datamine Table</param>
    ''' <remarks></remarks>
    Public Sub New(pTableName As String, pDisplayName As String)
        sTableName = pTableName
        sDisplayName = pDisplayName
        ' The collection has to exist before Init, because Init adds every field to it. Passing Me
        ' links each field to this table, with "Client" as its group.
        lstColumns = New DataMineFieldCollection(Me)
        Init()
    End Sub

    ''' <summary>
    ''' Builds one query that joins each client row to its company fields, contact, individual
    ''' fields, three country lookups and assigned user. After the query runs, the method removes
    ''' repeated rows so that each CompanyKey appears once, and names the result "Clientstore". The
    ''' SQL uses IIf, LCase and nested bracketed joins.
    ''' </summary>
    Public Overrides Function GetData() As DataTable

        Dim sSql As String = "SELECT "
        sSql += "CS.[Refno] As [CompanyKey], "
        sSql += "CS.[ClientID] AS [Clientstore_ClientID], "
        sSql += "CS.[Title] AS [Clientstore_Title], "
        sSql += "CS.[Forename] AS [Clientstore_Forename], "
        sSql += "CS.[Surname] AS [Clientstore_Surname], "
        sSql += "CS.[Name] AS [Clientstore_Name], "
        ' Lower-casing before each test lets any spelling of a known client type map to a fixed
        ' capitalisation. For example, "COMPANY LIMITED BY SHARES" becomes "Company limited by
        ' shares". A value matching none of the eleven cases passes through unchanged.
        sSql += "IIf(LCase(CS.[Type]) = 'individual', 'Individual', iif(LCASE(CS.[TYPE]) = 'partnership', 'Partnership',  iif(LCASE(CS.[TYPE]) = 'company limited by shares', 'Company limited by shares',   iif(LCASE(CS.[TYPE]) = 'company limited by guarantee', 'Company limited by guarantee', "
        sSql += "iif(LCASE(CS.[TYPE]) = 'trust', 'Trust',"
        sSql += "iif(LCASE(CS.[TYPE]) = 'llp', 'LLP', "
        sSql += "iif(LCASE(CS.[TYPE]) = 'charity unincorporated', 'Charity Unincorporated', "
        sSql += "iif(LCASE(CS.[TYPE]) = 'charity incorporated', 'Charity Incorporated', "
        sSql += "iif(LCASE(CS.[TYPE]) = 'charitable trust', 'Charitable Trust', "
        sSql += " iif(LCASE(CS.[TYPE]) = 'sole trader', 'Sole Trader',  "
        sSql += "iif(LCASE(CS.[TYPE]) = 'other', 'Other', CS.[Type]))))))))))) AS [Clientstore_Type], "
        sSql += "CS.[Status] As [Clientstore_Status],"
        ' Status is selected a second time under the Archived alias, so both fields carry the same
        ' value.
        sSql += "CS.[Status] As [Clientstore_Archived],"
        sSql += "CS.[UType] As [Clientstore_Category],"
        sSql += "SU.[NAME] AS [Clientstore_AssignedTo], "
        sSql += "CS.[RepID] AS [CompanyRepID], "
        sSql += "CS.[OpenspaceUsername] As [CompanyOpenspaceUsername], "
        sSql += "CCF.[IncorporationDate] As [Clientstore_IncDate], "
        sSql += "CCF.[StartedTradingDate] As [Clientstore_StartedTrading], "
        sSql += "CCF.[CessationDate] As [Clientstore_CessationDate], "
        sSql += "CCF.[AccountsOfficeRef] As [Clientstore_AccountsOfficeRef], "
        ' LEFT keeps only the first five characters of the stored year end.
        sSql += "LEFT(CCF.[YearEnd], 5) As [ClientStore_YearEnd],"
        sSql += "CS.[RegisteredNo] As [Clientstore_RegistrationNo], "
        sSql += "CCF.[AuthenticationCode] As [Clientstore_AuthenticationCode], "
        sSql += "CS.[Gender] As [Clientstore_Gender], "
        sSql += "CS.[DateOfBirth] As [Clientstore_DateOfBirth], "
        sSql += "CIF.[DateOfDeath] As [Clientstore_DateOfDeath], "
        sSql += "CS.[NINO] As [Clientstore_NINO], "
        sSql += "CS.[EmployerReference] As [Clientstore_EmployerReference], "
        sSql += "CS.[UTR] As [Clientstore_UTR], "
        sSql += "CS.[TaxDistrict] As [Clientstore_TaxDistrict], "
        ' For client type "individual" or "sole trader", the PAYE reference and district come from
        ' the client row. For any other type they come from the company fields row, which is
        ' Nothing when no such row exists.
        sSql += "iif(CS.[type] = 'individual' OR CS.[type] = 'sole trader', CS.[PAYERef], CCF.[PAYERef]) AS [Clientstore_PAYEReference], "
        sSql += "iif(CS.[type] = 'individual' OR CS.[type] = 'sole trader', CS.[PAYEDistrict], CCF.[PAYEDistrict]) AS [Clientstore_PAYEDistrict], "
        sSql += "CS.[VATNo] As [Clientstore_VATNumber], "
        sSql += "CS.[BNAME] As [Clientstore_TradingName], "
        sSql += "C.[1Contact] AS [Clientstore_Contact1], "
        sSql += "C.[1Salutation] AS [Clientstore_Salutation1], "
        sSql += "C.[1Address1] AS [Clientstore_1Address1], "
        sSql += "C.[1Address2] AS [Clientstore_1Address2], "
        sSql += "C.[1Address3] AS [Clientstore_1Address3], "
        sSql += "C.[1Address4] AS [Clientstore_1Address4], "
        sSql += "C.[1Postcode] AS [Clientstore_1Postcode], "
        sSql += "CC.Country AS [Clientstore_1Country], "
        sSql += "C.[1Telephone] AS [Clientstore_Telephone1], "
        sSql += "C.[1Fax] AS [Clientstore_Fax1], "
        sSql += "C.[1Mobile] AS [Clientstore_Mobile1], "
        sSql += "C.[1Email] AS [Clientstore_Email1], "
        ' The home columns, with suffix 4, read the same slot-1 contact columns and country as the
        ' business columns above.
        sSql += "C.[1Contact] AS [Clientstore_Contact4], "
        sSql += "C.[1Salutation] AS [Clientstore_Salutation4], "
        sSql += "C.[1Address1] AS [Clientstore_4Address1], "
        sSql += "C.[1Address2] AS [Clientstore_4Address2], "
        sSql += "C.[1Address3] AS [Clientstore_4Address3], "
        sSql += "C.[1Address4] AS [Clientstore_4Address4], "
        sSql += "C.[1Postcode] AS [Clientstore_4Postcode], "
        sSql += "CC.Country AS [Clientstore_4Country], "
        sSql += "C.[1Telephone] AS [Clientstore_Telephone4], "
        sSql += "C.[1Fax] AS [Clientstore_Fax4], "
        sSql += "C.[1Mobile] AS [Clientstore_Mobile4], "
        sSql += "C.[1Email] AS [Clientstore_Email4], "
        sSql += "C.[2Contact] AS [Clientstore_Contact2], "
        sSql += "C.[2Salutation] AS [Clientstore_Salutation2], "
        sSql += "C.[2Address1] AS [Clientstore_2Address1], "
        sSql += "C.[2Address2] AS [Clientstore_2Address2], "
        sSql += "C.[2Address3] AS [Clientstore_2Address3], "
        sSql += "C.[2Address4] AS [Clientstore_2Address4], "
        sSql += "C.[2Postcode] AS [Clientstore_2Postcode], "
        sSql += "CC1.Country AS [Clientstore_2Country], "
        sSql += "C.[2Telephone] AS [Clientstore_Telephone2], "
        sSql += "C.[2Fax] AS [Clientstore_Fax2], "
        sSql += "C.[2Mobile] AS [Clientstore_Mobile2], "
        sSql += "C.[2Email] AS [Clientstore_Email2], "
        sSql += "C.[3Contact] AS [Clientstore_Contact3], "
        sSql += "C.[3Salutation] AS [Clientstore_Salutation3], "
        sSql += "C.[3Address1] AS [Clientstore_3Address1], "
        sSql += "C.[3Address2] AS [Clientstore_3Address2], "
        sSql += "C.[3Address3] AS [Clientstore_3Address3], "
        sSql += "C.[3Address4] AS [Clientstore_3Address4], "
        sSql += "C.[3Postcode] AS [Clientstore_3Postcode], "
        sSql += "CC2.[Country] AS [Clientstore_3Country], "
        sSql += "C.[3Telephone] AS [Clientstore_Telephone3], "
        sSql += "C.[3Fax] AS [Clientstore_Fax3], "
        sSql += "C.[3Mobile] AS [Clientstore_Mobile3], "
        sSql += "C.[3Email] AS [Clientstore_Email3], "
        sSql += "CS.[VisibleToClientManager] AS [Clientstore_NotActingFor], "
        sSql += "C.[communication_preference] AS Clientstore_CommPref, "
        ' A stored 0 gives the text 'False' and any other value gives 'True', so the column holds
        ' strings rather than booleans.
        sSql += "iif(CS.[vat_threshold_exceeded] = 0, 'False', 'True') AS Clientstore_TaxThresholdExceeded "
        sSql += "FROM "
        ' The left joins keep a client even when it has no company fields, contact or country
        ' match. Several matching contact or detail rows can repeat a client, which is why
        ' duplicates are removed below. The inner join to SYS_USER drops any client whose
        ' AssignedTo matches no user code.
        sSql += "((((((CLIENTSTORE CS LEFT JOIN ClientCompanyFields CCF ON CS.Refno = CCF.ClientRefno) "
        sSql += "LEFT JOIN Contact C ON CS.Refno = C.Clientno) "
        sSql += "LEFT JOIN ClientIndividualFields CIF ON CS.Refno = CIF.ClientRefno) "
        sSql += "LEFT JOIN CountryCodes CC ON C.[1Country] = CC.Code) "
        sSql += "LEFT JOIN CountryCodes CC1 ON C.[2Country] = CC1.Code) "
        sSql += "LEFT JOIN CountryCodes CC2 ON C.[3Country] = CC2.Code) "
        sSql += "INNER JOIN SYS_USER SU ON SU.[Code] = CS.[AssignedTo] "
        ' Any user code other than "administrator", in any letter case, sees only clients that are
        ' unlocked or locked to that user. Apostrophes in the code are doubled to keep the SQL
        ' literal intact.
        If clsUser.sUserCode.ToUpper <> "ADMINISTRATOR" Then
            sSql &= "WHERE CS.[LockedTo] is Null OR CS.[LockedTo] = '" & Replace(clsUser.sUserCode, "'", "''") & "' "
        End If
        ' Sorting by Refno puts all rows for one client next to each other. The duplicate check
        ' below only compares each row with the one before it.
        sSql += "ORDER BY CS.Refno "

        Dim lstRowsToRemove As New List(Of DataRow)
        Dim g As Integer

        Dim dtData As DataTable

        Dim oDR As DataRow

        Try

            dtData = Dac.ExecDataTable(sSql)

            ' The counter starts at 0. With keys 5, 5, 7 the second 5 is queued for removal and
            ' one row each for 5 and 7 remains. A first row whose key is 0 would also be queued.
            g = 0

            If dtData.Rows.Count > 0 Then

                For Each oDR In dtData.Rows
                    If g <> oDR("companykey") Then
                        g = oDR("companykey")
                    Else
                        ' Rows are only collected here, because removing rows from the table while
                        ' a For Each runs over Rows would break the enumeration.
                        lstRowsToRemove.Add(oDR)
                    End If
                Next
            End If


        Catch ex As Exception
            Throw ex
        End Try

        If lstRowsToRemove.Count > 0 Then

            For Each deletdr As DataRow In lstRowsToRemove
                dtData.Rows.Remove(deletdr)
            Next

        End If

        If dtData IsNot Nothing Then
            ' The table name matches the name clsDataMineManager registers this table under.
            dtData.TableName = "Clientstore"
        End If

        Return dtData

    End Function

    ''' <summary>
    ''' Each FieldName repeats a column alias from GetData, which lets a field be matched to its
    ''' column in the returned rows. The index keys run from C1 to C83 but are not added in numeric
    ''' order. Fields with an empty display name are the key columns and the Archived column.
    ''' </summary>
    Public Overrides Sub Init()
        With lstColumns
            .Add(New DataMineField("C1", "CompanyKey", ""))
            .Add(New DataMineField("C2", "Clientstore_ClientID", "Client ID"))
            .Add(New DataMineField("C71", "Clientstore_Type", "Client Type"))
            .Add(New DataMineField("C77", "Clientstore_Status", "Client Status"))
            .Add(New DataMineField("C78", "Clientstore_Category", "Client Category"))
            .Add(New DataMineField("C79", "Clientstore_AssignedTo", "Client Assigned To"))
            .Add(New DataMineField("C80", "Clientstore_Archived", ""))
            .Add(New DataMineField("C3", "Clientstore_Title", "Title"))
            .Add(New DataMineField("C4", "Clientstore_Forename", "First Name"))
            .Add(New DataMineField("C5", "Clientstore_Surname", "Surname"))
            .Add(New DataMineField("C6", "Clientstore_Name", "Client Name"))
            .Add(New DataMineField("C7", "Clientstore_TYPE", "Client Type"))
            .Add(New DataMineField("C8", "CompanyRepID", ""))
            .Add(New DataMineField("C9", "CompanyOpenspaceUsername", ""))

            .Add(New DataMineField("C10", "Clientstore_Contact1", "Business Contact"))
            .Add(New DataMineField("C11", "Clientstore_Salutation1", "Business Salutation"))
            .Add(New DataMineField("C12", "Clientstore_1Address1", "Business Address Line 1"))
            .Add(New DataMineField("C13", "Clientstore_1Address2", "Business Address Line 2"))
            .Add(New DataMineField("C14", "Clientstore_1Address3", "Business Address Line 3"))
            .Add(New DataMineField("C15", "Clientstore_1Address4", "Business Address Line 4"))
            .Add(New DataMineField("C16", "Clientstore_1Postcode", "Business Postcode"))
            .Add(New DataMineField("C17", "Clientstore_Telephone1", "Business Telephone"))
            .Add(New DataMineField("C18", "Clientstore_Fax1", "Business Fax"))
            .Add(New DataMineField("C19", "Clientstore_Mobile1", "Business Mobile"))
            .Add(New DataMineField("C20", "Clientstore_Email1", "Business Email"))
            .Add(New DataMineField("C21", "Clientstore_Contact4", "Home Contact"))
            .Add(New DataMineField("C22", "Clientstore_Salutation4", "Home Salutation"))
            .Add(New DataMineField("C23", "Clientstore_4Address1", "Home Address Line 1"))
            .Add(New DataMineField("C24", "Clientstore_4Address2", "Home Address Line 2"))
            .Add(New DataMineField("C25", "Clientstore_4Address3", "Home Address Line 3"))
            .Add(New DataMineField("C26", "Clientstore_4Address4", "Home Address Line 4"))
            .Add(New DataMineField("C27", "Clientstore_4Postcode", "Home Postcode"))
            .Add(New DataMineField("C28", "Clientstore_Telephone4", "Home Telephone"))
            .Add(New DataMineField("C29", "Clientstore_Fax4", "Home Fax"))
            .Add(New DataMineField("C30", "Clientstore_Mobile4", "Home Mobile"))
            .Add(New DataMineField("C31", "Clientstore_Email4", "Home Email"))
            .Add(New DataMineField("C32", "Clientstore_Contact2", "Billing Contact"))
            .Add(New DataMineField("C33", "Clientstore_Salutation2", "Billing Salutation"))
            .Add(New DataMineField("C34", "Clientstore_2Address1", "Billing Address Line 1"))
            .Add(New DataMineField("C35", "Clientstore_2Address2", "Billing Address Line 2"))
            .Add(New DataMineField("C36", "Clientstore_2Address3", "Billing Address Line 3"))
            .Add(New DataMineField("C37", "Clientstore_2Address4", "Billing Address Line 4"))
            .Add(New DataMineField("C38", "Clientstore_2Postcode", "Billing Postcode"))
            .Add(New DataMineField("C39", "Clientstore_Telephone2", "Billing Telephone"))
            .Add(New DataMineField("C40", "Clientstore_Fax2", "Billing Fax"))
            .Add(New DataMineField("C41", "Clientstore_Mobile2", "Billing Mobile"))
            .Add(New DataMineField("C42", "Clientstore_Email2", "Billing Email"))
            .Add(New DataMineField("C43", "Clientstore_Contact3", "Registered Contact"))
            .Add(New DataMineField("C44", "Clientstore_Salutation3", "Registered Salutation"))
            .Add(New DataMineField("C45", "Clientstore_3Address1", "Registered Address Line 1"))
            .Add(New DataMineField("C46", "Clientstore_3Address2", "Registered Address Line 2"))
            .Add(New DataMineField("C47", "Clientstore_3Address3", "Registered Address Line 3"))
            .Add(New DataMineField("C48", "Clientstore_3Address4", "Registered Address Line 4"))
            .Add(New DataMineField("C49", "Clientstore_3Postcode", "Registered Postcode"))
            .Add(New DataMineField("C50", "Clientstore_Telephone3", "Registered Telephone"))
            .Add(New DataMineField("C51", "Clientstore_Fax3", "Registered Fax"))
            .Add(New DataMineField("C52", "Clientstore_Mobile3", "Registered Mobile"))
            .Add(New DataMineField("C53", "Clientstore_Email3", "Registered Email"))
            .Add(New DataMineField("C54", "Clientstore_StartedTrading", "Started Trading"))
            .Add(New DataMineField("C55", "Clientstore_CessationDate", "Cessation Date"))
            .Add(New DataMineField("C56", "Clientstore_AccountsOfficeRef", "Accounts Officer Reference"))
            .Add(New DataMineField("C57", "Clientstore_YearEnd", "Year End"))
            .Add(New DataMineField("C58", "Clientstore_AuthenticationCode", "Authentication Code"))
            .Add(New DataMineField("C59", "Clientstore_RegistrationNo", "Registration Number"))
            .Add(New DataMineField("C60", "Clientstore_Gender", "Gender"))
            .Add(New DataMineField("C61", "Clientstore_DateOfBirth", "Date of Birth"))
            .Add(New DataMineField("C62", "Clientstore_DateOfDeath", "Date Deceased"))
            .Add(New DataMineField("C63", "Clientstore_NINO", "National Insurance Number"))
            .Add(New DataMineField("C64", "Clientstore_EmployerReference", "Employer Reference"))
            .Add(New DataMineField("C65", "Clientstore_UTR", "Unique Tax Reference"))
            .Add(New DataMineField("C66", "Clientstore_TaxDistrict", "Tax District"))
            .Add(New DataMineField("C67", "Clientstore_PAYEReference", "PAYE Reference"))
            .Add(New DataMineField("C68", "Clientstore_PAYEDistrict", "PAYE District"))
            .Add(New DataMineField("C69", "Clientstore_VATNumber", "VAT Number"))
            .Add(New DataMineField("C70", "Clientstore_IncDate", "Date Company Incorporated"))
            .Add(New DataMineField("C72", "Clientstore_1Country", "Business Address Country"))
            .Add(New DataMineField("C73", "Clientstore_4Country", "Home Address Country"))
            .Add(New DataMineField("C74", "Clientstore_2Country", "Billing Address Country"))
            .Add(New DataMineField("C75", "Clientstore_3Country", "Registered Officer Address Country"))
            .Add(New DataMineField("C76", "Clientstore_TradingName", "Trading Name"))
            .Add(New DataMineField("C81", "Clientstore_NotActingFor", "Not Acting For"))
            .Add(New DataMineField("C82", "Clientstore_CommPref", "Communication Preference"))
            .Add(New DataMineField("C83", "Clientstore_TaxThresholdExceeded", "Exceeded VAT Threshold "))
        End With
        ' CompanyKey is the alias of Refno, the same column GetData uses to remove repeated rows.
        sPrimaryKey = "CompanyKey"
        ' All three foreign keys are also listed as fields above (C1, C8, C9), each with an empty
        ' display name.
        With lstForeignKeys
            .Add("CompanyKey")
            .Add("CompanyRepID")
            .Add("CompanyOpenspaceUsername")
        End With
    End Sub


End Class

End Namespace
