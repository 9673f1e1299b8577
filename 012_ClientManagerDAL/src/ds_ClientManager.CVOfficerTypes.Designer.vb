Option Strict Off
Option Explicit On

Partial Public Class ds_ClientManager
    Inherits Global.System.Data.DataSet
    
    Partial Public Class CVOfficerTypesRow
        Inherits Global.System.Data.DataRow
        
        Private tableCVOfficerTypes As CVOfficerTypesDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCVOfficerTypes = CType(Me.Table,CVOfficerTypesDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CVOfficerTypeID() As Integer
            Get
                Return CType(Me(Me.tableCVOfficerTypes.CVOfficerTypeIDColumn),Integer)
            End Get
            Set
                Me(Me.tableCVOfficerTypes.CVOfficerTypeIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OfficerTypeName() As String
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficerTypes.OfficerTypeNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OfficerTypeName' in table 'CVOfficerTypes' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficerTypes.OfficerTypeNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsOfficerTypeNameNull() As Boolean
            Return Me.IsNull(Me.tableCVOfficerTypes.OfficerTypeNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetOfficerTypeNameNull()
            Me(Me.tableCVOfficerTypes.OfficerTypeNameColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
End Class
