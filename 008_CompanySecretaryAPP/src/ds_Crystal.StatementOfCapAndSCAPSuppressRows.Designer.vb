Option Strict Off
Option Explicit On

Partial Public Class ds_Crystal
    Inherits Global.System.Data.DataSet
    
    Partial Public Class AR_StatementOfCapRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DeccheckUnPaid() As Short
            Get
                Try 
                    Return CType(Me(Me.tableAR_StatementOfCap.DeccheckUnPaidColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DeccheckUnPaid' in table 'AR_StatementOfCap' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAR_StatementOfCap.DeccheckUnPaidColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsIdNull() As Boolean
            Return Me.IsNull(Me.tableAR_StatementOfCap.IdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetIdNull()
            Me(Me.tableAR_StatementOfCap.IdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsRefnoNull() As Boolean
            Return Me.IsNull(Me.tableAR_StatementOfCap.RefnoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetRefnoNull()
            Me(Me.tableAR_StatementOfCap.RefnoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPagenoNull() As Boolean
            Return Me.IsNull(Me.tableAR_StatementOfCap.PagenoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPagenoNull()
            Me(Me.tableAR_StatementOfCap.PagenoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCurrencyNull() As Boolean
            Return Me.IsNull(Me.tableAR_StatementOfCap.CurrencyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCurrencyNull()
            Me(Me.tableAR_StatementOfCap.CurrencyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsShareClassNull() As Boolean
            Return Me.IsNull(Me.tableAR_StatementOfCap.ShareClassColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetShareClassNull()
            Me(Me.tableAR_StatementOfCap.ShareClassColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsNumSharesNull() As Boolean
            Return Me.IsNull(Me.tableAR_StatementOfCap.NumSharesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetNumSharesNull()
            Me(Me.tableAR_StatementOfCap.NumSharesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPaidDueNull() As Boolean
            Return Me.IsNull(Me.tableAR_StatementOfCap.PaidDueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPaidDueNull()
            Me(Me.tableAR_StatementOfCap.PaidDueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsUnpaidDueNull() As Boolean
            Return Me.IsNull(Me.tableAR_StatementOfCap.UnpaidDueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetUnpaidDueNull()
            Me(Me.tableAR_StatementOfCap.UnpaidDueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsAggNominalNull() As Boolean
            Return Me.IsNull(Me.tableAR_StatementOfCap.AggNominalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetAggNominalNull()
            Me(Me.tableAR_StatementOfCap.AggNominalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsParticularsNull() As Boolean
            Return Me.IsNull(Me.tableAR_StatementOfCap.ParticularsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetParticularsNull()
            Me(Me.tableAR_StatementOfCap.ParticularsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSuppressGBPNull() As Boolean
            Return Me.IsNull(Me.tableAR_StatementOfCap.SuppressGBPColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSuppressGBPNull()
            Me(Me.tableAR_StatementOfCap.SuppressGBPColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSuppressOther1Null() As Boolean
            Return Me.IsNull(Me.tableAR_StatementOfCap.SuppressOther1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSuppressOther1Null()
            Me(Me.tableAR_StatementOfCap.SuppressOther1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSuppressOther2Null() As Boolean
            Return Me.IsNull(Me.tableAR_StatementOfCap.SuppressOther2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSuppressOther2Null()
            Me(Me.tableAR_StatementOfCap.SuppressOther2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDeccheckNull() As Boolean
            Return Me.IsNull(Me.tableAR_StatementOfCap.DeccheckColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDeccheckNull()
            Me(Me.tableAR_StatementOfCap.DeccheckColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDecCheckPaidNull() As Boolean
            Return Me.IsNull(Me.tableAR_StatementOfCap.DecCheckPaidColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDecCheckPaidNull()
            Me(Me.tableAR_StatementOfCap.DecCheckPaidColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDeccheckUnPaidNull() As Boolean
            Return Me.IsNull(Me.tableAR_StatementOfCap.DeccheckUnPaidColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDeccheckUnPaidNull()
            Me(Me.tableAR_StatementOfCap.DeccheckUnPaidColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class AR_SCAP_SuppressRow
        Inherits Global.System.Data.DataRow
        
        Private tableAR_SCAP_Suppress As AR_SCAP_SuppressDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAR_SCAP_Suppress = CType(Me.Table,AR_SCAP_SuppressDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAR_SCAP_Suppress.IdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Id' in table 'AR_SCAP_Suppress' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAR_SCAP_Suppress.IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Refno() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAR_SCAP_Suppress.RefnoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Refno' in table 'AR_SCAP_Suppress' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAR_SCAP_Suppress.RefnoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SuppressGBP() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableAR_SCAP_Suppress.SuppressGBPColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SuppressGBP' in table 'AR_SCAP_Suppress' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAR_SCAP_Suppress.SuppressGBPColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SuppressOther1() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableAR_SCAP_Suppress.SuppressOther1Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SuppressOther1' in table 'AR_SCAP_Suppress' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAR_SCAP_Suppress.SuppressOther1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SuppressOther2() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableAR_SCAP_Suppress.SuppressOther2Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SuppressOther2' in table 'AR_SCAP_Suppress' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAR_SCAP_Suppress.SuppressOther2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property GBP_TOTShares() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAR_SCAP_Suppress.GBP_TOTSharesColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GBP_TOTShares' in table 'AR_SCAP_Suppress' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAR_SCAP_Suppress.GBP_TOTSharesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property GBP_TOTAggNomVal() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAR_SCAP_Suppress.GBP_TOTAggNomValColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GBP_TOTAggNomVal' in table 'AR_SCAP_Suppress' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAR_SCAP_Suppress.GBP_TOTAggNomValColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Other1_TOTShares() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAR_SCAP_Suppress.Other1_TOTSharesColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Other1_TOTShares' in table 'AR_SCAP_Suppress' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAR_SCAP_Suppress.Other1_TOTSharesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Other1_TOTAggNomVal() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAR_SCAP_Suppress.Other1_TOTAggNomValColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Other1_TOTAggNomVal' in table 'AR_SCAP_Suppress' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableAR_SCAP_Suppress.Other1_TOTAggNomValColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Other1_CurrencyName() As String
            Get
                Try 
                    Return CType(Me(Me.tableAR_SCAP_Suppress.Other1_CurrencyNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Other1_CurrencyName' in table 'AR_SCAP_Suppress' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableAR_SCAP_Suppress.Other1_CurrencyNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Other2_TOTShares() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAR_SCAP_Suppress.Other2_TOTSharesColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Other2_TOTShares' in table 'AR_SCAP_Suppress' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAR_SCAP_Suppress.Other2_TOTSharesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Other2_TOTAggNomVal() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAR_SCAP_Suppress.Other2_TOTAggNomValColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Other2_TOTAggNomVal' in table 'AR_SCAP_Suppress' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableAR_SCAP_Suppress.Other2_TOTAggNomValColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Other2_CurrencyName() As String
            Get
                Try 
                    Return CType(Me(Me.tableAR_SCAP_Suppress.Other2_CurrencyNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Other2_CurrencyName' in table 'AR_SCAP_Suppress' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableAR_SCAP_Suppress.Other2_CurrencyNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Grand_TOTShares() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAR_SCAP_Suppress.Grand_TOTSharesColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Grand_TOTShares' in table 'AR_SCAP_Suppress' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAR_SCAP_Suppress.Grand_TOTSharesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AllAggNomValsString() As String
            Get
                Try 
                    Return CType(Me(Me.tableAR_SCAP_Suppress.AllAggNomValsStringColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AllAggNomValsString' in table 'AR_SCAP_Suppress' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableAR_SCAP_Suppress.AllAggNomValsStringColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MembersListType() As String
            Get
                Try 
                    Return CType(Me(Me.tableAR_SCAP_Suppress.MembersListTypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MembersListType' in table 'AR_SCAP_Suppress' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAR_SCAP_Suppress.MembersListTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OnPaper() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableAR_SCAP_Suppress.OnPaperColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OnPaper' in table 'AR_SCAP_Suppress' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAR_SCAP_Suppress.OnPaperColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TradedMarket() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableAR_SCAP_Suppress.TradedMarketColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TradedMarket' in table 'AR_SCAP_Suppress' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAR_SCAP_Suppress.TradedMarketColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DecCheck() As Short
            Get
                Try 
                    Return CType(Me(Me.tableAR_SCAP_Suppress.DecCheckColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DecCheck' in table 'AR_SCAP_Suppress' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAR_SCAP_Suppress.DecCheckColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DecCheck1() As Short
            Get
                Try 
                    Return CType(Me(Me.tableAR_SCAP_Suppress.DecCheck1Column),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DecCheck1' in table 'AR_SCAP_Suppress' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAR_SCAP_Suppress.DecCheck1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DecCheck2() As Short
            Get
                Try 
                    Return CType(Me(Me.tableAR_SCAP_Suppress.DecCheck2Column),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DecCheck2' in table 'AR_SCAP_Suppress' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAR_SCAP_Suppress.DecCheck2Column) = value
            End Set
        End Property
        
    End Class
    
End Class
