Option Strict Off
Option Explicit On

Partial Public Class ds_ClientManager
    Inherits Global.System.Data.DataSet
    
    Partial Public Class CLIENTSTORERow
        Inherits Global.System.Data.DataRow
        
        Private tableCLIENTSTORE As ClientStoreDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PAYEDistrict() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.PAYEDistrictColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PAYEDistrict' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.PAYEDistrictColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property REPID() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.REPIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'REPID' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.REPIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property VATNo() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.VATNoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VATNo' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.VATNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property invisible() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.invisibleColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'invisible' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.invisibleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Occupation() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.OccupationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Occupation' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.OccupationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Nationality() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.NationalityColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Nationality' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.NationalityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property GovLaw() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.GovLawColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'GovLaw' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.GovLawColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LegalForm() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.LegalFormColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LegalForm' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.LegalFormColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property VisibleToClientManager() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.VisibleToClientManagerColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'VisibleToClientManager' in table 'CLIENTSTORE' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.VisibleToClientManagerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property EEA() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.EEAColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'EEA' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.EEAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OfficerSurname() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.OfficerSurnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OfficerSurname' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.OfficerSurnameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property OfficerForename() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.OfficerForenameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'OfficerForename' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.OfficerForenameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PrevName_Title() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.PrevName_TitleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PrevName_Title' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.PrevName_TitleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PrevName_Surname() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.PrevName_SurnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PrevName_Surname' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.PrevName_SurnameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PrevName_Forenames() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.PrevName_ForenamesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PrevName_Forenames' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.PrevName_ForenamesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Auth1_Text() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.Auth1_TextColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Auth1_Text' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.Auth1_TextColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Auth1_Value() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.Auth1_ValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Auth1_Value' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.Auth1_ValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Auth2_Text() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.Auth2_TextColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Auth2_Text' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.Auth2_TextColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Auth2_Value() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.Auth2_ValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Auth2_Value' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.Auth2_ValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Auth3_Text() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.Auth3_TextColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Auth3_Text' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.Auth3_TextColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Auth3_Value() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.Auth3_ValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Auth3_Value' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.Auth3_ValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Last_ACS_MadeUpTo() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.Last_ACS_MadeUpToColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Last_ACS_MadeUpTo' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.Last_ACS_MadeUpToColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Next_ACS_MadeUpTo() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.Next_ACS_MadeUpToColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Next_ACS_MadeUpTo' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.Next_ACS_MadeUpToColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Last_AR_MadeUpTo() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.Last_AR_MadeUpToColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Last_AR_MadeUpTo' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.Last_AR_MadeUpToColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Next_AR_MadeUpTo() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.Next_AR_MadeUpToColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Next_AR_MadeUpTo' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.Next_AR_MadeUpToColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Next_AR_Due() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.Next_AR_DueColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Next_AR_Due' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.Next_AR_DueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Next_ACS_Due() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.Next_ACS_DueColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Next_ACS_Due' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.Next_ACS_DueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LastFullMembersList() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.LastFullMembersListColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LastFullMembersList' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.LastFullMembersListColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property coname_cosec_change() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.coname_cosec_changeColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'coname_cosec_change' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.coname_cosec_changeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DateLastChecked_Company() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.DateLastChecked_CompanyColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DateLastChecked_Company' in table 'CLIENTSTORE' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.DateLastChecked_CompanyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DateLastChecked_Detail() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.DateLastChecked_DetailColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DateLastChecked_Detail' in table 'CLIENTSTORE' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.DateLastChecked_DetailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LatestStatus_Company() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.LatestStatus_CompanyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LatestStatus_Company' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.LatestStatus_CompanyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LatestStatus_Detail() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.LatestStatus_DetailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LatestStatus_Detail' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.LatestStatus_DetailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RegOfficeAtPresenter() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.RegOfficeAtPresenterColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegOfficeAtPresenter' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.RegOfficeAtPresenterColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CareOfPresenter() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.CareOfPresenterColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CareOfPresenter' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.CareOfPresenterColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CareOfName() As String
            Get
                Try 
                    Return CType(Me(Me.tableCLIENTSTORE.CareOfNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CareOfName' in table 'CLIENTSTORE' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCLIENTSTORE.CareOfNameColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
