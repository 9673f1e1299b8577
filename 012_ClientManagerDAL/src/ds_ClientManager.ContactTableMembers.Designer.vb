Option Strict Off
Option Explicit On

Partial Public Class ds_ClientManager
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ContactDataTable
        Inherits Global.System.Data.TypedTableBase(Of ContactRow)
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ContactRowChanging As ContactRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ContactRowChanged As ContactRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ContactRowDeleting As ContactRowChangeEventHandler
        
        <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Event ContactRowDeleted As ContactRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Sub AddContactRow(ByVal row As ContactRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overloads Function AddContactRow( _
                    ByVal Clientno As Integer,  _
                    ByVal GUIDTAX As String,  _
                    ByVal GUIDP11D As String,  _
                    ByVal GUIDCT As String,  _
                    ByVal GUIDAP As String,  _
                    ByVal GUIDPay As String,  _
                    ByVal GUIDTRUSTS As String,  _
                    ByVal Item1Contact As String,  _
                    ByVal item1Address1 As String,  _
                    ByVal item1Address2 As String,  _
                    ByVal item1Address3 As String,  _
                    ByVal item1Address4 As String,  _
                    ByVal item1Postcode As String,  _
                    ByVal item1Telephone As String,  _
                    ByVal item1Fax As String,  _
                    ByVal item1Email As String,  _
                    ByVal item1Salutation As String,  _
                    ByVal item2Contact As String,  _
                    ByVal item2Address1 As String,  _
                    ByVal item2Address2 As String,  _
                    ByVal item2Address3 As String,  _
                    ByVal item2Address4 As String,  _
                    ByVal item2Postcode As String,  _
                    ByVal item2Telephone As String,  _
                    ByVal item2Fax As String,  _
                    ByVal item2Email As String,  _
                    ByVal item2Salutation As String,  _
                    ByVal item3Contact As String,  _
                    ByVal item3Address1 As String,  _
                    ByVal item3Address2 As String,  _
                    ByVal item3Address3 As String,  _
                    ByVal item3Address4 As String,  _
                    ByVal item3Postcode As String,  _
                    ByVal item3Telephone As String,  _
                    ByVal item3Fax As String,  _
                    ByVal item3Email As String,  _
                    ByVal item3Salutation As String,  _
                    ByVal item1Mobile As String,  _
                    ByVal item2Mobile As String,  _
                    ByVal item3Mobile As String,  _
                    ByVal _1Country As String,  _
                    ByVal _2Country As String,  _
                    ByVal _3Country As String,  _
                    ByVal regadd_cosec_change As Boolean,  _
                    ByVal regadd1_cosec As String,  _
                    ByVal regadd2_cosec As String,  _
                    ByVal regadd3_cosec As String,  _
                    ByVal regadd4_cosec As String,  _
                    ByVal regpcode_cosec As String,  _
                    ByVal padd_cosec_change As Boolean,  _
                    ByVal padd1_cosec As String,  _
                    ByVal padd2_cosec As String,  _
                    ByVal padd3_cosec As String,  _
                    ByVal padd4_cosec As String,  _
                    ByVal ppcode_cosec As String,  _
                    ByVal communication_preference As String) As ContactRow
            Dim rowContactRow As ContactRow = CType(Me.NewRow,ContactRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Clientno, GUIDTAX, GUIDP11D, GUIDCT, GUIDAP, GUIDPay, GUIDTRUSTS, Item1Contact, item1Address1, item1Address2, item1Address3, item1Address4, item1Postcode, item1Telephone, item1Fax, item1Email, item1Salutation, item2Contact, item2Address1, item2Address2, item2Address3, item2Address4, item2Postcode, item2Telephone, item2Fax, item2Email, item2Salutation, item3Contact, item3Address1, item3Address2, item3Address3, item3Address4, item3Postcode, item3Telephone, item3Fax, item3Email, item3Salutation, item1Mobile, item2Mobile, item3Mobile, _1Country, _2Country, _3Country, regadd_cosec_change, regadd1_cosec, regadd2_cosec, regadd3_cosec, regadd4_cosec, regpcode_cosec, padd_cosec_change, padd1_cosec, padd2_cosec, padd3_cosec, padd4_cosec, ppcode_cosec, communication_preference}
            rowContactRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowContactRow)
            Return rowContactRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function FindByRefno(ByVal Refno As Integer) As ContactRow
            Return CType(Me.Rows.Find(New Object() {Refno}),ContactRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As ContactDataTable = CType(MyBase.Clone,ContactDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New ContactDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnRefno = MyBase.Columns("Refno")
            Me.columnClientno = MyBase.Columns("Clientno")
            Me.columnGUIDTAX = MyBase.Columns("GUIDTAX")
            Me.columnGUIDP11D = MyBase.Columns("GUIDP11D")
            Me.columnGUIDCT = MyBase.Columns("GUIDCT")
            Me.columnGUIDAP = MyBase.Columns("GUIDAP")
            Me.columnGUIDPay = MyBase.Columns("GUIDPay")
            Me.columnGUIDTRUSTS = MyBase.Columns("GUIDTRUSTS")
            Me.columnItem1Contact = MyBase.Columns("item1Contact")
            Me.columnitem1Address1 = MyBase.Columns("item1Address1")
            Me.columnitem1Address2 = MyBase.Columns("item1Address2")
            Me.columnitem1Address3 = MyBase.Columns("item1Address3")
            Me.columnitem1Address4 = MyBase.Columns("item1Address4")
            Me.columnitem1Postcode = MyBase.Columns("item1Postcode")
            Me.columnitem1Telephone = MyBase.Columns("item1Telephone")
            Me.columnitem1Fax = MyBase.Columns("item1Fax")
            Me.columnitem1Email = MyBase.Columns("item1Email")
            Me.columnitem1Salutation = MyBase.Columns("item1Salutation")
            Me.columnitem2Contact = MyBase.Columns("item2Contact")
            Me.columnitem2Address1 = MyBase.Columns("item2Address1")
            Me.columnitem2Address2 = MyBase.Columns("item2Address2")
            Me.columnitem2Address3 = MyBase.Columns("item2Address3")
            Me.columnitem2Address4 = MyBase.Columns("item2Address4")
            Me.columnitem2Postcode = MyBase.Columns("item2Postcode")
            Me.columnitem2Telephone = MyBase.Columns("item2Telephone")
            Me.columnitem2Fax = MyBase.Columns("item2Fax")
            Me.columnitem2Email = MyBase.Columns("item2Email")
            Me.columnitem2Salutation = MyBase.Columns("item2Salutation")
            Me.columnitem3Contact = MyBase.Columns("item3Contact")
            Me.columnitem3Address1 = MyBase.Columns("item3Address1")
            Me.columnitem3Address2 = MyBase.Columns("item3Address2")
            Me.columnitem3Address3 = MyBase.Columns("item3Address3")
            Me.columnitem3Address4 = MyBase.Columns("item3Address4")
            Me.columnitem3Postcode = MyBase.Columns("item3Postcode")
            Me.columnitem3Telephone = MyBase.Columns("item3Telephone")
            Me.columnitem3Fax = MyBase.Columns("item3Fax")
            Me.columnitem3Email = MyBase.Columns("item3Email")
            Me.columnitem3Salutation = MyBase.Columns("item3Salutation")
            Me.columnitem1Mobile = MyBase.Columns("item1Mobile")
            Me.columnitem2Mobile = MyBase.Columns("item2Mobile")
            Me.columnitem3Mobile = MyBase.Columns("item3Mobile")
            Me.column1Country = MyBase.Columns("1Country")
            Me.column2Country = MyBase.Columns("2Country")
            Me.column3Country = MyBase.Columns("3Country")
            Me.columnregadd_cosec_change = MyBase.Columns("regadd_cosec_change")
            Me.columnregadd1_cosec = MyBase.Columns("regadd1_cosec")
            Me.columnregadd2_cosec = MyBase.Columns("regadd2_cosec")
            Me.columnregadd3_cosec = MyBase.Columns("regadd3_cosec")
            Me.columnregadd4_cosec = MyBase.Columns("regadd4_cosec")
            Me.columnregpcode_cosec = MyBase.Columns("regpcode_cosec")
            Me.columnpadd_cosec_change = MyBase.Columns("padd_cosec_change")
            Me.columnpadd1_cosec = MyBase.Columns("padd1_cosec")
            Me.columnpadd2_cosec = MyBase.Columns("padd2_cosec")
            Me.columnpadd3_cosec = MyBase.Columns("padd3_cosec")
            Me.columnpadd4_cosec = MyBase.Columns("padd4_cosec")
            Me.columnppcode_cosec = MyBase.Columns("ppcode_cosec")
            Me.columncommunication_preference = MyBase.Columns("communication_preference")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitClass()
            Me.columnRefno = New Global.System.Data.DataColumn("Refno", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRefno)
            Me.columnClientno = New Global.System.Data.DataColumn("Clientno", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnClientno)
            Me.columnGUIDTAX = New Global.System.Data.DataColumn("GUIDTAX", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGUIDTAX)
            Me.columnGUIDP11D = New Global.System.Data.DataColumn("GUIDP11D", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGUIDP11D)
            Me.columnGUIDCT = New Global.System.Data.DataColumn("GUIDCT", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGUIDCT)
            Me.columnGUIDAP = New Global.System.Data.DataColumn("GUIDAP", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGUIDAP)
            Me.columnGUIDPay = New Global.System.Data.DataColumn("GUIDPay", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGUIDPay)
            Me.columnGUIDTRUSTS = New Global.System.Data.DataColumn("GUIDTRUSTS", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGUIDTRUSTS)
            Me.columnItem1Contact = New Global.System.Data.DataColumn("item1Contact", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.columnItem1Contact.ExtendedProperties.Add("Generator_ColumnPropNameInRow", "Item1Contact")
            Me.columnItem1Contact.ExtendedProperties.Add("Generator_ColumnPropNameInTable", "Item1ContactColumn")
            Me.columnItem1Contact.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "columnItem1Contact")
            Me.columnItem1Contact.ExtendedProperties.Add("Generator_UserColumnName", "item1Contact")
            MyBase.Columns.Add(Me.columnItem1Contact)
            Me.columnitem1Address1 = New Global.System.Data.DataColumn("item1Address1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem1Address1)
            Me.columnitem1Address2 = New Global.System.Data.DataColumn("item1Address2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem1Address2)
            Me.columnitem1Address3 = New Global.System.Data.DataColumn("item1Address3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem1Address3)
            Me.columnitem1Address4 = New Global.System.Data.DataColumn("item1Address4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem1Address4)
            Me.columnitem1Postcode = New Global.System.Data.DataColumn("item1Postcode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem1Postcode)
            Me.columnitem1Telephone = New Global.System.Data.DataColumn("item1Telephone", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem1Telephone)
            Me.columnitem1Fax = New Global.System.Data.DataColumn("item1Fax", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem1Fax)
            Me.columnitem1Email = New Global.System.Data.DataColumn("item1Email", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem1Email)
            Me.columnitem1Salutation = New Global.System.Data.DataColumn("item1Salutation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem1Salutation)
            Me.columnitem2Contact = New Global.System.Data.DataColumn("item2Contact", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem2Contact)
            Me.columnitem2Address1 = New Global.System.Data.DataColumn("item2Address1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem2Address1)
            Me.columnitem2Address2 = New Global.System.Data.DataColumn("item2Address2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem2Address2)
            Me.columnitem2Address3 = New Global.System.Data.DataColumn("item2Address3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem2Address3)
            Me.columnitem2Address4 = New Global.System.Data.DataColumn("item2Address4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem2Address4)
            Me.columnitem2Postcode = New Global.System.Data.DataColumn("item2Postcode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem2Postcode)
            Me.columnitem2Telephone = New Global.System.Data.DataColumn("item2Telephone", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem2Telephone)
            Me.columnitem2Fax = New Global.System.Data.DataColumn("item2Fax", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem2Fax)
            Me.columnitem2Email = New Global.System.Data.DataColumn("item2Email", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem2Email)
            Me.columnitem2Salutation = New Global.System.Data.DataColumn("item2Salutation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem2Salutation)
            Me.columnitem3Contact = New Global.System.Data.DataColumn("item3Contact", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem3Contact)
            Me.columnitem3Address1 = New Global.System.Data.DataColumn("item3Address1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem3Address1)
            Me.columnitem3Address2 = New Global.System.Data.DataColumn("item3Address2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem3Address2)
            Me.columnitem3Address3 = New Global.System.Data.DataColumn("item3Address3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem3Address3)
            Me.columnitem3Address4 = New Global.System.Data.DataColumn("item3Address4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem3Address4)
            Me.columnitem3Postcode = New Global.System.Data.DataColumn("item3Postcode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem3Postcode)
            Me.columnitem3Telephone = New Global.System.Data.DataColumn("item3Telephone", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem3Telephone)
            Me.columnitem3Fax = New Global.System.Data.DataColumn("item3Fax", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem3Fax)
            Me.columnitem3Email = New Global.System.Data.DataColumn("item3Email", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem3Email)
            Me.columnitem3Salutation = New Global.System.Data.DataColumn("item3Salutation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem3Salutation)
            Me.columnitem1Mobile = New Global.System.Data.DataColumn("item1Mobile", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem1Mobile)
            Me.columnitem2Mobile = New Global.System.Data.DataColumn("item2Mobile", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem2Mobile)
            Me.columnitem3Mobile = New Global.System.Data.DataColumn("item3Mobile", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnitem3Mobile)
            Me.column1Country = New Global.System.Data.DataColumn("1Country", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.column1Country.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column1Country")
            Me.column1Country.ExtendedProperties.Add("Generator_UserColumnName", "1Country")
            MyBase.Columns.Add(Me.column1Country)
            Me.column2Country = New Global.System.Data.DataColumn("2Country", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.column2Country.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column2Country")
            Me.column2Country.ExtendedProperties.Add("Generator_UserColumnName", "2Country")
            MyBase.Columns.Add(Me.column2Country)
            Me.column3Country = New Global.System.Data.DataColumn("3Country", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            Me.column3Country.ExtendedProperties.Add("Generator_ColumnVarNameInTable", "column3Country")
            Me.column3Country.ExtendedProperties.Add("Generator_UserColumnName", "3Country")
            MyBase.Columns.Add(Me.column3Country)
            Me.columnregadd_cosec_change = New Global.System.Data.DataColumn("regadd_cosec_change", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnregadd_cosec_change)
            Me.columnregadd1_cosec = New Global.System.Data.DataColumn("regadd1_cosec", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnregadd1_cosec)
            Me.columnregadd2_cosec = New Global.System.Data.DataColumn("regadd2_cosec", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnregadd2_cosec)
            Me.columnregadd3_cosec = New Global.System.Data.DataColumn("regadd3_cosec", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnregadd3_cosec)
            Me.columnregadd4_cosec = New Global.System.Data.DataColumn("regadd4_cosec", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnregadd4_cosec)
            Me.columnregpcode_cosec = New Global.System.Data.DataColumn("regpcode_cosec", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnregpcode_cosec)
            Me.columnpadd_cosec_change = New Global.System.Data.DataColumn("padd_cosec_change", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpadd_cosec_change)
            Me.columnpadd1_cosec = New Global.System.Data.DataColumn("padd1_cosec", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpadd1_cosec)
            Me.columnpadd2_cosec = New Global.System.Data.DataColumn("padd2_cosec", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpadd2_cosec)
            Me.columnpadd3_cosec = New Global.System.Data.DataColumn("padd3_cosec", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpadd3_cosec)
            Me.columnpadd4_cosec = New Global.System.Data.DataColumn("padd4_cosec", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpadd4_cosec)
            Me.columnppcode_cosec = New Global.System.Data.DataColumn("ppcode_cosec", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnppcode_cosec)
            Me.columncommunication_preference = New Global.System.Data.DataColumn("communication_preference", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncommunication_preference)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnRefno}, true))
            Me.columnRefno.AutoIncrement = true
            Me.columnRefno.AutoIncrementSeed = -1
            Me.columnRefno.AutoIncrementStep = -1
            Me.columnRefno.AllowDBNull = false
            Me.columnRefno.Unique = true
            Me.columnGUIDTAX.MaxLength = 50
            Me.columnGUIDP11D.MaxLength = 50
            Me.columnGUIDCT.MaxLength = 50
            Me.columnGUIDAP.MaxLength = 50
            Me.columnGUIDPay.MaxLength = 50
            Me.columnGUIDTRUSTS.MaxLength = 50
            Me.columnItem1Contact.MaxLength = 150
            Me.columnitem1Address1.MaxLength = 150
            Me.columnitem1Address2.MaxLength = 150
            Me.columnitem1Address3.MaxLength = 150
            Me.columnitem1Address4.MaxLength = 150
            Me.columnitem1Postcode.MaxLength = 10
            Me.columnitem1Telephone.MaxLength = 150
            Me.columnitem1Fax.MaxLength = 100
            Me.columnitem1Email.MaxLength = 50
            Me.columnitem1Salutation.MaxLength = 150
            Me.columnitem2Contact.MaxLength = 150
            Me.columnitem2Address1.MaxLength = 150
            Me.columnitem2Address2.MaxLength = 150
            Me.columnitem2Address3.MaxLength = 150
            Me.columnitem2Address4.MaxLength = 150
            Me.columnitem2Postcode.MaxLength = 10
            Me.columnitem2Telephone.MaxLength = 150
            Me.columnitem2Fax.MaxLength = 50
            Me.columnitem2Email.MaxLength = 150
            Me.columnitem2Salutation.MaxLength = 150
            Me.columnitem3Contact.MaxLength = 150
            Me.columnitem3Address1.MaxLength = 150
            Me.columnitem3Address2.MaxLength = 150
            Me.columnitem3Address3.MaxLength = 150
            Me.columnitem3Address4.MaxLength = 150
            Me.columnitem3Postcode.MaxLength = 10
            Me.columnitem3Telephone.MaxLength = 100
            Me.columnitem3Fax.MaxLength = 50
            Me.columnitem3Email.MaxLength = 150
            Me.columnitem3Salutation.MaxLength = 150
            Me.columnitem1Mobile.MaxLength = 536870910
            Me.columnitem2Mobile.MaxLength = 536870910
            Me.columnitem3Mobile.MaxLength = 536870910
            Me.column1Country.MaxLength = 50
            Me.column2Country.MaxLength = 50
            Me.column3Country.MaxLength = 50
            Me.columnregadd1_cosec.MaxLength = 50
            Me.columnregadd2_cosec.MaxLength = 50
            Me.columnregadd3_cosec.MaxLength = 50
            Me.columnregadd4_cosec.MaxLength = 50
            Me.columnregpcode_cosec.MaxLength = 50
            Me.columnpadd1_cosec.MaxLength = 50
            Me.columnpadd2_cosec.MaxLength = 50
            Me.columnpadd3_cosec.MaxLength = 50
            Me.columnpadd4_cosec.MaxLength = 50
            Me.columnppcode_cosec.MaxLength = 50
            Me.columncommunication_preference.MaxLength = 20
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function NewContactRow() As ContactRow
            Return CType(Me.NewRow,ContactRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New ContactRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(ContactRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.ContactRowChangedEvent) Is Nothing) Then
                RaiseEvent ContactRowChanged(Me, New ContactRowChangeEvent(CType(e.Row,ContactRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.ContactRowChangingEvent) Is Nothing) Then
                RaiseEvent ContactRowChanging(Me, New ContactRowChangeEvent(CType(e.Row,ContactRow), e.Action))
            End If
        End Sub
        
    End Class
    
End Class
