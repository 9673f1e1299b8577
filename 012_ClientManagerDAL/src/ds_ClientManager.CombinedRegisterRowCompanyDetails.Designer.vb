Option Strict Off
Option Explicit On

Partial Public Class ds_ClientManager
    Inherits Global.System.Data.DataSet
    
    Partial Public Class CombinedRegisterRow
        Inherits Global.System.Data.DataRow
        
        Private tableCombinedRegister As CombinedRegisterDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ProposedCompanyName() As String
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.ProposedCompanyNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ProposedCompanyName' in table 'CombinedRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.ProposedCompanyNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PreviousCompanyName() As String
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.PreviousCompanyNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PreviousCompanyName' in table 'CombinedRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.PreviousCompanyNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RegisteredNo() As String
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.RegisteredNoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegisteredNo' in table 'CombinedRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.RegisteredNoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property RegOfficeAtPresenter() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.RegOfficeAtPresenterColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'RegOfficeAtPresenter' in table 'CombinedRegister' is DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.RegOfficeAtPresenterColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CareOfPresenter() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.CareOfPresenterColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CareOfPresenter' in table 'CombinedRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.CareOfPresenterColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Premise() As String
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.PremiseColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Premise' in table 'CombinedRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.PremiseColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Street() As String
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.StreetColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Street' in table 'CombinedRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.StreetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property County() As String
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.CountyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'County' in table 'CombinedRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.CountyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Country() As String
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.CountryColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Country' in table 'CombinedRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.CountryColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CareOfName() As String
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.CareOfNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CareOfName' in table 'CombinedRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.CareOfNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PostTown() As String
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.PostTownColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PostTown' in table 'CombinedRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.PostTownColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Postcode() As String
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.PostcodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Postcode' in table 'CombinedRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.PostcodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AC_RefDate_Day() As String
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.AC_RefDate_DayColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AC_RefDate_Day' in table 'CombinedRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.AC_RefDate_DayColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property AC_RefDate_Month() As String
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.AC_RefDate_MonthColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'AC_RefDate_Month' in table 'CombinedRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.AC_RefDate_MonthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ClientRef() As String
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.ClientRefColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ClientRef' in table 'CombinedRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.ClientRefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Manager() As String
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.ManagerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Manager' in table 'CombinedRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.ManagerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CompanyType() As String
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.CompanyTypeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CompanyType' in table 'CombinedRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.CompanyTypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PlaceOfReg() As String
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.PlaceOfRegColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PlaceOfReg' in table 'CombinedRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.PlaceOfRegColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DateOfIncorporation() As String
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.DateOfIncorporationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DateOfIncorporation' in table 'CombinedRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.DateOfIncorporationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CAC() As String
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.CACColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'CAC' in table 'CombinedRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.CACColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Last_ACS_MadeUpTo() As String
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.Last_ACS_MadeUpToColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Last_ACS_MadeUpTo' in table 'CombinedRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.Last_ACS_MadeUpToColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Next_ACS_MadeUpTo() As String
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.Next_ACS_MadeUpToColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Next_ACS_MadeUpTo' in table 'CombinedRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.Next_ACS_MadeUpToColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Next_ACS_Due() As String
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.Next_ACS_DueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Next_ACS_Due' in table 'CombinedRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.Next_ACS_DueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Last_AR_MadeUpTo() As String
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.Last_AR_MadeUpToColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Last_AR_MadeUpTo' in table 'CombinedRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.Last_AR_MadeUpToColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Next_AR_MadeUpTo() As String
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.Next_AR_MadeUpToColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Next_AR_MadeUpTo' in table 'CombinedRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.Next_AR_MadeUpToColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Next_AR_Due() As String
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.Next_AR_DueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Next_AR_Due' in table 'CombinedRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.Next_AR_DueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LastFullMembersList() As String
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.LastFullMembersListColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'LastFullMembersList' in table 'CombinedRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.LastFullMembersListColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ContactName() As String
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.ContactNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ContactName' in table 'CombinedRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.ContactNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ContactTelephone() As String
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.ContactTelephoneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ContactTelephone' in table 'CombinedRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.ContactTelephoneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ContactFax() As String
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.ContactFaxColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ContactFax' in table 'CombinedRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.ContactFaxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ContactEmail() As String
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.ContactEmailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ContactEmail' in table 'CombinedRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.ContactEmailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PAYE_Ref() As String
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.PAYE_RefColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PAYE_Ref' in table 'CombinedRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.PAYE_RefColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DoormantCompany() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.DoormantCompanyColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DoormantCompany' in table 'CombinedRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.DoormantCompanyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property DateDissolved() As String
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.DateDissolvedColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DateDissolved' in table 'CombinedRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.DateDissolvedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SIC1() As String
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.SIC1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SIC1' in table 'CombinedRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.SIC1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SIC2() As String
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.SIC2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SIC2' in table 'CombinedRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.SIC2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SIC3() As String
            Get
                Try 
                    Return CType(Me(Me.tableCombinedRegister.SIC3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'SIC3' in table 'CombinedRegister' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCombinedRegister.SIC3Column) = value
            End Set
        End Property
        
    End Class
    
End Class
