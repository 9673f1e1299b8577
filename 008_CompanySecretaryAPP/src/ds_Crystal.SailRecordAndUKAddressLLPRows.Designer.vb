Option Strict Off
Option Explicit On

Partial Public Class ds_Crystal
    Inherits Global.System.Data.DataSet
    
    Partial Public Class AR_SailRecordRow
        Inherits Global.System.Data.DataRow
        
        Private tableAR_SailRecord As AR_SailRecordDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Refno() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAR_SailRecord.RefnoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Refno' in table 'AR_SailRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAR_SailRecord.RefnoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RegisterOfMembers_Ind() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableAR_SailRecord.RegisterOfMembers_IndColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegisterOfMembers_Ind' in table 'AR_SailRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAR_SailRecord.RegisterOfMembers_IndColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RegisterOfDirectors_Ind() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableAR_SailRecord.RegisterOfDirectors_IndColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegisterOfDirectors_Ind' in table 'AR_SailRecord' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableAR_SailRecord.RegisterOfDirectors_IndColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DirectorsServiceContracts_Ind() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableAR_SailRecord.DirectorsServiceContracts_IndColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DirectorsServiceContracts_Ind' in table 'AR_SailRecord' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAR_SailRecord.DirectorsServiceContracts_IndColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DirectorsIndemnities_Ind() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableAR_SailRecord.DirectorsIndemnities_IndColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DirectorsIndemnities_Ind' in table 'AR_SailRecord' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableAR_SailRecord.DirectorsIndemnities_IndColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RegisterOfSecretaries_Ind() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableAR_SailRecord.RegisterOfSecretaries_IndColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegisterOfSecretaries_Ind' in table 'AR_SailRecord' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableAR_SailRecord.RegisterOfSecretaries_IndColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RecordsOfResolutions_Ind() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableAR_SailRecord.RecordsOfResolutions_IndColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RecordsOfResolutions_Ind' in table 'AR_SailRecord' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableAR_SailRecord.RecordsOfResolutions_IndColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OwnSharesPurchase_Ind() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableAR_SailRecord.OwnSharesPurchase_IndColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OwnSharesPurchase_Ind' in table 'AR_SailRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAR_SailRecord.OwnSharesPurchase_IndColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OwnSharesPrivateCapital_Ind() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableAR_SailRecord.OwnSharesPrivateCapital_IndColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OwnSharesPrivateCapital_Ind' in table 'AR_SailRecord' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableAR_SailRecord.OwnSharesPrivateCapital_IndColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RegisterOfDebHolders_Ind() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableAR_SailRecord.RegisterOfDebHolders_IndColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegisterOfDebHolders_Ind' in table 'AR_SailRecord' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableAR_SailRecord.RegisterOfDebHolders_IndColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ReportToMembers_Ind() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableAR_SailRecord.ReportToMembers_IndColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ReportToMembers_Ind' in table 'AR_SailRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAR_SailRecord.ReportToMembers_IndColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RegisterOfInterests_Ind() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableAR_SailRecord.RegisterOfInterests_IndColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegisterOfInterests_Ind' in table 'AR_SailRecord' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableAR_SailRecord.RegisterOfInterests_IndColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InstrOfCharges_EWI_Ind() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableAR_SailRecord.InstrOfCharges_EWI_IndColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InstrOfCharges_EWI_Ind' in table 'AR_SailRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAR_SailRecord.InstrOfCharges_EWI_IndColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property InstrOfCharges_SCO_Ind() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableAR_SailRecord.InstrOfCharges_SCO_IndColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InstrOfCharges_SCO_Ind' in table 'AR_SailRecord' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAR_SailRecord.InstrOfCharges_SCO_IndColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsIdNull() As Boolean
            Return Me.IsNull(Me.tableAR_SailRecord.IdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetIdNull()
            Me(Me.tableAR_SailRecord.IdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsRefnoNull() As Boolean
            Return Me.IsNull(Me.tableAR_SailRecord.RefnoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetRefnoNull()
            Me(Me.tableAR_SailRecord.RefnoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsRegisterOfMembers_IndNull() As Boolean
            Return Me.IsNull(Me.tableAR_SailRecord.RegisterOfMembers_IndColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetRegisterOfMembers_IndNull()
            Me(Me.tableAR_SailRecord.RegisterOfMembers_IndColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsRegisterOfDirectors_IndNull() As Boolean
            Return Me.IsNull(Me.tableAR_SailRecord.RegisterOfDirectors_IndColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetRegisterOfDirectors_IndNull()
            Me(Me.tableAR_SailRecord.RegisterOfDirectors_IndColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDirectorsServiceContracts_IndNull() As Boolean
            Return Me.IsNull(Me.tableAR_SailRecord.DirectorsServiceContracts_IndColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDirectorsServiceContracts_IndNull()
            Me(Me.tableAR_SailRecord.DirectorsServiceContracts_IndColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDirectorsIndemnities_IndNull() As Boolean
            Return Me.IsNull(Me.tableAR_SailRecord.DirectorsIndemnities_IndColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDirectorsIndemnities_IndNull()
            Me(Me.tableAR_SailRecord.DirectorsIndemnities_IndColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsRegisterOfSecretaries_IndNull() As Boolean
            Return Me.IsNull(Me.tableAR_SailRecord.RegisterOfSecretaries_IndColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetRegisterOfSecretaries_IndNull()
            Me(Me.tableAR_SailRecord.RegisterOfSecretaries_IndColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsRecordsOfResolutions_IndNull() As Boolean
            Return Me.IsNull(Me.tableAR_SailRecord.RecordsOfResolutions_IndColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetRecordsOfResolutions_IndNull()
            Me(Me.tableAR_SailRecord.RecordsOfResolutions_IndColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsOwnSharesPurchase_IndNull() As Boolean
            Return Me.IsNull(Me.tableAR_SailRecord.OwnSharesPurchase_IndColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetOwnSharesPurchase_IndNull()
            Me(Me.tableAR_SailRecord.OwnSharesPurchase_IndColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsOwnSharesPrivateCapital_IndNull() As Boolean
            Return Me.IsNull(Me.tableAR_SailRecord.OwnSharesPrivateCapital_IndColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetOwnSharesPrivateCapital_IndNull()
            Me(Me.tableAR_SailRecord.OwnSharesPrivateCapital_IndColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsRegisterOfDebHolders_IndNull() As Boolean
            Return Me.IsNull(Me.tableAR_SailRecord.RegisterOfDebHolders_IndColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetRegisterOfDebHolders_IndNull()
            Me(Me.tableAR_SailRecord.RegisterOfDebHolders_IndColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsReportToMembers_IndNull() As Boolean
            Return Me.IsNull(Me.tableAR_SailRecord.ReportToMembers_IndColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetReportToMembers_IndNull()
            Me(Me.tableAR_SailRecord.ReportToMembers_IndColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsRegisterOfInterests_IndNull() As Boolean
            Return Me.IsNull(Me.tableAR_SailRecord.RegisterOfInterests_IndColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetRegisterOfInterests_IndNull()
            Me(Me.tableAR_SailRecord.RegisterOfInterests_IndColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsInstrOfCharges_EWI_IndNull() As Boolean
            Return Me.IsNull(Me.tableAR_SailRecord.InstrOfCharges_EWI_IndColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetInstrOfCharges_EWI_IndNull()
            Me(Me.tableAR_SailRecord.InstrOfCharges_EWI_IndColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsInstrOfCharges_SCO_IndNull() As Boolean
            Return Me.IsNull(Me.tableAR_SailRecord.InstrOfCharges_SCO_IndColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetInstrOfCharges_SCO_IndNull()
            Me(Me.tableAR_SailRecord.InstrOfCharges_SCO_IndColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class UKAddressLLPRow
        Inherits Global.System.Data.DataRow
        
        Private tableUKAddressLLP As UKAddressLLPDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableUKAddressLLP = CType(Me.Table,UKAddressLLPDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Id() As String
            Get
                Return CType(Me(Me.tableUKAddressLLP.IdColumn),String)
            End Get
            Set
                Me(Me.tableUKAddressLLP.IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Client_Id() As String
            Get
                Try 
                    Return CType(Me(Me.tableUKAddressLLP.Client_IdColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Client_Id' in table 'UKAddressLLP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUKAddressLLP.Client_IdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AddressType() As String
            Get
                Try 
                    Return CType(Me(Me.tableUKAddressLLP.AddressTypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AddressType' in table 'UKAddressLLP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUKAddressLLP.AddressTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Premise() As String
            Get
                Try 
                    Return CType(Me(Me.tableUKAddressLLP.PremiseColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Premise' in table 'UKAddressLLP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUKAddressLLP.PremiseColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Street() As String
            Get
                Try 
                    Return CType(Me(Me.tableUKAddressLLP.StreetColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Street' in table 'UKAddressLLP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUKAddressLLP.StreetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Thoroughfare() As String
            Get
                Try 
                    Return CType(Me(Me.tableUKAddressLLP.ThoroughfareColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Thoroughfare' in table 'UKAddressLLP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUKAddressLLP.ThoroughfareColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PostTown() As String
            Get
                Try 
                    Return CType(Me(Me.tableUKAddressLLP.PostTownColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PostTown' in table 'UKAddressLLP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUKAddressLLP.PostTownColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property County() As String
            Get
                Try 
                    Return CType(Me(Me.tableUKAddressLLP.CountyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'County' in table 'UKAddressLLP' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableUKAddressLLP.CountyColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
