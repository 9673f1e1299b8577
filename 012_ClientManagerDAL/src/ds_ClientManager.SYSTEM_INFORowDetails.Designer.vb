Option Strict Off
Option Explicit On

Partial Public Class ds_ClientManager
    Inherits Global.System.Data.DataSet
    
    Partial Public Class SYSTEM_INFORow
        Inherits Global.System.Data.DataRow
        
        Private tableSYSTEM_INFO As SYSTEM_INFODataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SERIAL_NO() As String
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.SERIAL_NOColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SERIAL_NO' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.SERIAL_NOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property START_DATE() As Date
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.START_DATEColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'START_DATE' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.START_DATEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ACTIVATION_PASSWORD() As String
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.ACTIVATION_PASSWORDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ACTIVATION_PASSWORD' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.ACTIVATION_PASSWORDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PASSWORD() As String
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.PASSWORDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PASSWORD' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.PASSWORDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DISCLAIMER() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.DISCLAIMERColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DISCLAIMER' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.DISCLAIMERColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ADDRESS1() As String
            Get
                If Me.IsADDRESS1Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableSYSTEM_INFO.ADDRESS1Column),String)
                End If
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.ADDRESS1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ADDRESS2() As String
            Get
                If Me.IsADDRESS2Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableSYSTEM_INFO.ADDRESS2Column),String)
                End If
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.ADDRESS2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ADDRESS3() As String
            Get
                If Me.IsADDRESS3Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableSYSTEM_INFO.ADDRESS3Column),String)
                End If
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.ADDRESS3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ADDRESS4() As String
            Get
                If Me.IsADDRESS4Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableSYSTEM_INFO.ADDRESS4Column),String)
                End If
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.ADDRESS4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property POSTCODE() As String
            Get
                If Me.IsPOSTCODENull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableSYSTEM_INFO.POSTCODEColumn),String)
                End If
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.POSTCODEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TELNO() As String
            Get
                If Me.IsTELNONull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableSYSTEM_INFO.TELNOColumn),String)
                End If
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.TELNOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FAXNO() As String
            Get
                If Me.IsFAXNONull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableSYSTEM_INFO.FAXNOColumn),String)
                End If
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.FAXNOColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SigningName() As String
            Get
                If Me.IsSigningNameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableSYSTEM_INFO.SigningNameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.SigningNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TAXYEAR() As Short
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.TAXYEARColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'TAXYEAR' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.TAXYEARColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property _E_mail() As String
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO._E_mailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'E-mail' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO._E_mailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Information() As String
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.InformationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Information' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.InformationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ForeName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.ForeNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ForeName' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.ForeNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Surname() As String
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.SurnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Surname' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.SurnameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property User() As String
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.UserColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'User' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.UserColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property BuildNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.BuildNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'BuildNumber' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.BuildNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DownloadingUpdate() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.DownloadingUpdateColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DownloadingUpdate' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.DownloadingUpdateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DownloadingMachine() As String
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.DownloadingMachineColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DownloadingMachine' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.DownloadingMachineColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CheckNewCT() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.CheckNewCTColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CheckNewCT' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.CheckNewCTColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CheckNewTax() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.CheckNewTaxColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CheckNewTax' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.CheckNewTaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CheckNewPayroll() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.CheckNewPayrollColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CheckNewPayroll' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.CheckNewPayrollColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CheckNewFA() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.CheckNewFAColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CheckNewFA' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.CheckNewFAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CheckNewP11() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.CheckNewP11Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CheckNewP11' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.CheckNewP11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CheckPDFLink() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.CheckPDFLinkColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CheckPDFLink' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.CheckPDFLinkColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CheckNewTrusts() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.CheckNewTrustsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CheckNewTrusts' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.CheckNewTrustsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property FirstRun() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.FirstRunColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'FirstRun' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.FirstRunColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Registered() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.RegisteredColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Registered' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.RegisteredColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Staff() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.StaffColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Staff' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.StaffColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DefaultLink() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.DefaultLinkColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DefaultLink' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.DefaultLinkColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NewJob() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.NewJobColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NewJob' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.NewJobColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property NewGroup() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.NewGroupColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'NewGroup' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.NewGroupColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Workflow() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.WorkflowColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Workflow' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.WorkflowColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Group() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.GroupColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Group' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.GroupColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Letters() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.LettersColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Letters' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.LettersColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CVUserName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.CVUserNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CVUserName' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.CVUserNameColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
