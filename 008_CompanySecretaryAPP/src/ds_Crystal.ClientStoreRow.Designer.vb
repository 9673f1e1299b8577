Option Strict Off
Option Explicit On

Partial Public Class ds_Crystal
    Inherits Global.System.Data.DataSet
    
    Partial Public Class Client_StoreRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PAYERef() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.PAYERefColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PAYERef' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.PAYERefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PAYEDistrict() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.PAYEDistrictColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PAYEDistrict' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.PAYEDistrictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property REPID() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.REPIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'REPID' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.REPIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property VATNo() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.VATNoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VATNo' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.VATNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property invisible() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.invisibleColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'invisible' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.invisibleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Occupation() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.OccupationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Occupation' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.OccupationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Nationality() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.NationalityColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Nationality' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.NationalityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property GovLaw() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.GovLawColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GovLaw' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.GovLawColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LegalForm() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.LegalFormColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LegalForm' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.LegalFormColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property VisibleToClientManager() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.VisibleToClientManagerColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VisibleToClientManager' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.VisibleToClientManagerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property EEA() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.EEAColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EEA' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.EEAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ToBeFiledAs() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.ToBeFiledAsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ToBeFiledAs' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.ToBeFiledAsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OfficerSurname() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.OfficerSurnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OfficerSurname' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.OfficerSurnameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OfficerForename() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.OfficerForenameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OfficerForename' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.OfficerForenameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PrevName_Title() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.PrevName_TitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PrevName_Title' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.PrevName_TitleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PrevName_Surname() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.PrevName_SurnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PrevName_Surname' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.PrevName_SurnameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PrevName_Forenames() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.PrevName_ForenamesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PrevName_Forenames' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.PrevName_ForenamesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Auth1_Text() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.Auth1_TextColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Auth1_Text' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.Auth1_TextColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Auth1_Value() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.Auth1_ValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Auth1_Value' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.Auth1_ValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Auth2_Text() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.Auth2_TextColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Auth2_Text' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.Auth2_TextColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Auth2_Value() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.Auth2_ValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Auth2_Value' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.Auth2_ValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Auth3_Text() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.Auth3_TextColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Auth3_Text' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.Auth3_TextColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Auth3_Value() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.Auth3_ValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Auth3_Value' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.Auth3_ValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Last_ACS_MadeUpTo() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.Last_ACS_MadeUpToColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Last_ACS_MadeUpTo' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.Last_ACS_MadeUpToColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Next_ACS_MadeUpTo() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.Next_ACS_MadeUpToColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Next_ACS_MadeUpTo' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.Next_ACS_MadeUpToColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Last_AR_MadeUpTo() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.Last_AR_MadeUpToColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Last_AR_MadeUpTo' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.Last_AR_MadeUpToColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Next_AR_MadeUpTo() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.Next_AR_MadeUpToColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Next_AR_MadeUpTo' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.Next_AR_MadeUpToColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Next_AR_Due() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.Next_AR_DueColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Next_AR_Due' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.Next_AR_DueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Next_ACS_Due() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.Next_ACS_DueColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Next_ACS_Due' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.Next_ACS_DueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LastFullMembersList() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.LastFullMembersListColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LastFullMembersList' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.LastFullMembersListColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property coname_cosec_change() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.coname_cosec_changeColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'coname_cosec_change' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.coname_cosec_changeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DateLastChecked_Company() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.DateLastChecked_CompanyColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DateLastChecked_Company' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.DateLastChecked_CompanyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DateLastChecked_Detail() As Date
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.DateLastChecked_DetailColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DateLastChecked_Detail' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.DateLastChecked_DetailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LatestStatus_Company() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.LatestStatus_CompanyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LatestStatus_Company' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.LatestStatus_CompanyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LatestStatus_Detail() As String
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.LatestStatus_DetailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LatestStatus_Detail' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.LatestStatus_DetailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RegOfficeAtPresenter() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.RegOfficeAtPresenterColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegOfficeAtPresenter' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.RegOfficeAtPresenterColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CareOfPresenter() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableClient_Store.CareOfPresenterColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CareOfPresenter' in table 'Client_Store' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableClient_Store.CareOfPresenterColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
