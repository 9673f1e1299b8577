Partial Public Class ds_ClientManager
    Inherits Global.System.Data.DataSet
    
    Partial Public Class CVOfficersRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property UseDefaultAuth() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficers.UseDefaultAuthColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'UseDefaultAuth' in table 'CVOfficers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficers.UseDefaultAuthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RepId() As String
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficers.RepIdColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RepId' in table 'CVOfficers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficers.RepIdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Name_Filed() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficers.Name_FiledColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Name_Filed' in table 'CVOfficers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficers.Name_FiledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Name_DateFiled() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficers.Name_DateFiledColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Name_DateFiled' in table 'CVOfficers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficers.Name_DateFiledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RegOffice_Filed() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficers.RegOffice_FiledColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegOffice_Filed' in table 'CVOfficers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficers.RegOffice_FiledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RegOffice_DateFiled() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficers.RegOffice_DateFiledColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegOffice_DateFiled' in table 'CVOfficers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficers.RegOffice_DateFiledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ServiceAddress_Filed() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficers.ServiceAddress_FiledColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ServiceAddress_Filed' in table 'CVOfficers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficers.ServiceAddress_FiledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ServiceAddress_DateFiled() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficers.ServiceAddress_DateFiledColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ServiceAddress_DateFiled' in table 'CVOfficers' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficers.ServiceAddress_DateFiledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CountryOfRes_Filed() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficers.CountryOfRes_FiledColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CountryOfRes_Filed' in table 'CVOfficers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficers.CountryOfRes_FiledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CountryOfRes_DateFiled() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficers.CountryOfRes_DateFiledColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CountryOfRes_DateFiled' in table 'CVOfficers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficers.CountryOfRes_DateFiledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PlaceOfReg_Filed() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficers.PlaceOfReg_FiledColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PlaceOfReg_Filed' in table 'CVOfficers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficers.PlaceOfReg_FiledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PlaceOfReg_DateFiled() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficers.PlaceOfReg_DateFiledColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PlaceOfReg_DateFiled' in table 'CVOfficers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficers.PlaceOfReg_DateFiledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Occupation_Filed() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficers.Occupation_FiledColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Occupation_Filed' in table 'CVOfficers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficers.Occupation_FiledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Occupation_DateFiled() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficers.Occupation_DateFiledColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Occupation_DateFiled' in table 'CVOfficers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficers.Occupation_DateFiledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Nationality_Filed() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficers.Nationality_FiledColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Nationality_Filed' in table 'CVOfficers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficers.Nationality_FiledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Nationality_DateFiled() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficers.Nationality_DateFiledColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Nationality_DateFiled' in table 'CVOfficers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficers.Nationality_DateFiledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RegNo_Filed() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficers.RegNo_FiledColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegNo_Filed' in table 'CVOfficers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficers.RegNo_FiledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RegNo_DateFiled() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficers.RegNo_DateFiledColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegNo_DateFiled' in table 'CVOfficers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficers.RegNo_DateFiledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LegalForm_Filed() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficers.LegalForm_FiledColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LegalForm_Filed' in table 'CVOfficers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficers.LegalForm_FiledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LegalForm_DateFiled() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficers.LegalForm_DateFiledColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LegalForm_DateFiled' in table 'CVOfficers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficers.LegalForm_DateFiledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property GovLaw_Filed() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficers.GovLaw_FiledColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GovLaw_Filed' in table 'CVOfficers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficers.GovLaw_FiledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property GovLaw_DateFiled() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficers.GovLaw_DateFiledColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GovLaw_DateFiled' in table 'CVOfficers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficers.GovLaw_DateFiledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LLPMemberStat_Filed() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficers.LLPMemberStat_FiledColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LLPMemberStat_Filed' in table 'CVOfficers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficers.LLPMemberStat_FiledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LLPMemberStat_DateFiled() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficers.LLPMemberStat_DateFiledColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LLPMemberStat_DateFiled' in table 'CVOfficers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficers.LLPMemberStat_DateFiledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RegOffice_DataChanged() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficers.RegOffice_DataChangedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegOffice_DataChanged' in table 'CVOfficers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficers.RegOffice_DataChangedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Name_DataChanged() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficers.Name_DataChangedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Name_DataChanged' in table 'CVOfficers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficers.Name_DataChangedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ServiceAddress_DataChanged() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficers.ServiceAddress_DataChangedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ServiceAddress_DataChanged' in table 'CVOfficers' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficers.ServiceAddress_DataChangedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ResAddress_DataChanged() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficers.ResAddress_DataChangedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ResAddress_DataChanged' in table 'CVOfficers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficers.ResAddress_DataChangedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ResAddress_Filed() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficers.ResAddress_FiledColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ResAddress_Filed' in table 'CVOfficers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficers.ResAddress_FiledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ResAddress_DateFiled() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficers.ResAddress_DateFiledColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ResAddress_DateFiled' in table 'CVOfficers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficers.ResAddress_DateFiledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CountryOfRes_DataChanged() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficers.CountryOfRes_DataChangedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CountryOfRes_DataChanged' in table 'CVOfficers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficers.CountryOfRes_DataChangedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PlaceOfReg_DataChanged() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficers.PlaceOfReg_DataChangedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PlaceOfReg_DataChanged' in table 'CVOfficers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficers.PlaceOfReg_DataChangedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Occupation_DataChanged() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficers.Occupation_DataChangedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Occupation_DataChanged' in table 'CVOfficers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficers.Occupation_DataChangedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Nationality_DataChanged() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficers.Nationality_DataChangedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Nationality_DataChanged' in table 'CVOfficers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficers.Nationality_DataChangedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RegNo_DataChanged() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficers.RegNo_DataChangedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegNo_DataChanged' in table 'CVOfficers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficers.RegNo_DataChangedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LegalForm_DataChanged() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCVOfficers.LegalForm_DataChangedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LegalForm_DataChanged' in table 'CVOfficers' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCVOfficers.LegalForm_DataChangedColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
