Option Strict Off
Option Explicit On

Partial Public Class ds_ClientManager
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SAILRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RegisterOfDirectors_Ind() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSAIL.RegisterOfDirectors_IndColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegisterOfDirectors_Ind' in table 'SAIL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSAIL.RegisterOfDirectors_IndColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DirectorsServiceContracts_Ind() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSAIL.DirectorsServiceContracts_IndColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DirectorsServiceContracts_Ind' in table 'SAIL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSAIL.DirectorsServiceContracts_IndColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DirectorsIndemnities_Ind() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSAIL.DirectorsIndemnities_IndColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DirectorsIndemnities_Ind' in table 'SAIL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSAIL.DirectorsIndemnities_IndColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RegisterOfSecretaries_Ind() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSAIL.RegisterOfSecretaries_IndColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegisterOfSecretaries_Ind' in table 'SAIL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSAIL.RegisterOfSecretaries_IndColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RecordsOfResolutions_Ind() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSAIL.RecordsOfResolutions_IndColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RecordsOfResolutions_Ind' in table 'SAIL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSAIL.RecordsOfResolutions_IndColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OwnSharesPurchase_Ind() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSAIL.OwnSharesPurchase_IndColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OwnSharesPurchase_Ind' in table 'SAIL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSAIL.OwnSharesPurchase_IndColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OwnSharesPrivateCapital_Ind() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSAIL.OwnSharesPrivateCapital_IndColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OwnSharesPrivateCapital_Ind' in table 'SAIL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSAIL.OwnSharesPrivateCapital_IndColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RegisterOfDebHolders_Ind() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSAIL.RegisterOfDebHolders_IndColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegisterOfDebHolders_Ind' in table 'SAIL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSAIL.RegisterOfDebHolders_IndColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ReportToMembers_Ind() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSAIL.ReportToMembers_IndColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReportToMembers_Ind' in table 'SAIL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSAIL.ReportToMembers_IndColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RegisterOfInterests_Ind() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSAIL.RegisterOfInterests_IndColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegisterOfInterests_Ind' in table 'SAIL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSAIL.RegisterOfInterests_IndColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InstrOfCharges_EWI_Ind() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSAIL.InstrOfCharges_EWI_IndColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InstrOfCharges_EWI_Ind' in table 'SAIL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSAIL.InstrOfCharges_EWI_IndColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InstrOfCharges_SCO_Ind() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSAIL.InstrOfCharges_SCO_IndColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InstrOfCharges_SCO_Ind' in table 'SAIL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSAIL.InstrOfCharges_SCO_IndColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RegisterOfMembers_AD03() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSAIL.RegisterOfMembers_AD03Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegisterOfMembers_AD03' in table 'SAIL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSAIL.RegisterOfMembers_AD03Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RegisterOfMembers_AD04() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSAIL.RegisterOfMembers_AD04Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegisterOfMembers_AD04' in table 'SAIL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSAIL.RegisterOfMembers_AD04Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RegisterOfDirectors_AD03() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSAIL.RegisterOfDirectors_AD03Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegisterOfDirectors_AD03' in table 'SAIL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSAIL.RegisterOfDirectors_AD03Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RegisterOfDirectors_AD04() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSAIL.RegisterOfDirectors_AD04Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegisterOfDirectors_AD04' in table 'SAIL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSAIL.RegisterOfDirectors_AD04Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DirectorsServiceContracts_AD03() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSAIL.DirectorsServiceContracts_AD03Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DirectorsServiceContracts_AD03' in table 'SAIL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSAIL.DirectorsServiceContracts_AD03Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DirectorsServiceContracts_AD04() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSAIL.DirectorsServiceContracts_AD04Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DirectorsServiceContracts_AD04' in table 'SAIL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSAIL.DirectorsServiceContracts_AD04Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DirectorsIndemnities_AD03() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSAIL.DirectorsIndemnities_AD03Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DirectorsIndemnities_AD03' in table 'SAIL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSAIL.DirectorsIndemnities_AD03Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DirectorsIndemnities_AD04() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSAIL.DirectorsIndemnities_AD04Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DirectorsIndemnities_AD04' in table 'SAIL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSAIL.DirectorsIndemnities_AD04Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RegisterOfSecretaries_AD03() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSAIL.RegisterOfSecretaries_AD03Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegisterOfSecretaries_AD03' in table 'SAIL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSAIL.RegisterOfSecretaries_AD03Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RegisterOfSecretaries_AD04() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSAIL.RegisterOfSecretaries_AD04Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegisterOfSecretaries_AD04' in table 'SAIL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSAIL.RegisterOfSecretaries_AD04Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RecordsOfResolutions_AD03() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSAIL.RecordsOfResolutions_AD03Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RecordsOfResolutions_AD03' in table 'SAIL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSAIL.RecordsOfResolutions_AD03Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RecordsOfResolutions_AD04() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSAIL.RecordsOfResolutions_AD04Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RecordsOfResolutions_AD04' in table 'SAIL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSAIL.RecordsOfResolutions_AD04Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OwnSharesPurchase_AD03() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSAIL.OwnSharesPurchase_AD03Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OwnSharesPurchase_AD03' in table 'SAIL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSAIL.OwnSharesPurchase_AD03Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OwnSharesPurchase_AD04() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSAIL.OwnSharesPurchase_AD04Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OwnSharesPurchase_AD04' in table 'SAIL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSAIL.OwnSharesPurchase_AD04Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OwnSharesPrivateCapital_AD03() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSAIL.OwnSharesPrivateCapital_AD03Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OwnSharesPrivateCapital_AD03' in table 'SAIL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSAIL.OwnSharesPrivateCapital_AD03Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OwnSharesPrivateCapital_AD04() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSAIL.OwnSharesPrivateCapital_AD04Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OwnSharesPrivateCapital_AD04' in table 'SAIL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSAIL.OwnSharesPrivateCapital_AD04Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RegisterOfDebHolders_AD03() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSAIL.RegisterOfDebHolders_AD03Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegisterOfDebHolders_AD03' in table 'SAIL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSAIL.RegisterOfDebHolders_AD03Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RegisterOfDebHolders_AD04() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSAIL.RegisterOfDebHolders_AD04Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegisterOfDebHolders_AD04' in table 'SAIL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSAIL.RegisterOfDebHolders_AD04Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ReportToMembers_AD03() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSAIL.ReportToMembers_AD03Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReportToMembers_AD03' in table 'SAIL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSAIL.ReportToMembers_AD03Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ReportToMembers_AD04() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSAIL.ReportToMembers_AD04Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReportToMembers_AD04' in table 'SAIL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSAIL.ReportToMembers_AD04Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RegisterOfInterests_AD03() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSAIL.RegisterOfInterests_AD03Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegisterOfInterests_AD03' in table 'SAIL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSAIL.RegisterOfInterests_AD03Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RegisterOfInterests_AD04() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSAIL.RegisterOfInterests_AD04Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegisterOfInterests_AD04' in table 'SAIL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSAIL.RegisterOfInterests_AD04Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InstrOfCharges_EWI_AD03() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSAIL.InstrOfCharges_EWI_AD03Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InstrOfCharges_EWI_AD03' in table 'SAIL' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSAIL.InstrOfCharges_EWI_AD03Column) = value
            End Set
        End Property
        
    End Class
    
End Class
