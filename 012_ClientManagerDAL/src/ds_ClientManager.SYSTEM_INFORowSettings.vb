' Gives typed read and write access to the columns of one SYSTEM_INFO row in the ds_ClientManager
' data set, plus null tests and null setters for a group of company, address and password columns.
' Each property goes through the row's own column indexer, using the DataColumn objects held by
' the owning table in the tableSYSTEM_INFO field. As a result, stored values, type checks and
' change tracking all stay inside the underlying DataRow. Every getter converts the stored object
' with CType and turns the InvalidCastException raised for a DBNull value into a
' StrongTypingException that names the column and the table. The Is...Null and Set...Null pairs
' let callers test for DBNull, or store it, without converting a value at all.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data


Partial Public Class ds_ClientManager
    Inherits DataSet
    
    Partial Public Class SYSTEM_INFORow
        Inherits DataRow
        
        ''' <summary>
        ''' A text column read as a String. The getter has no DBNull fallback, so when this column
        ''' holds DBNull the read throws instead of returning Nothing or an empty string.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CVPassword() As String
            Get
                Try 
                    ' The row is indexed by the DataColumn object rather than by the column name,
                    ' so each read skips a name lookup. The value returned is the row's default
                    ' version, so an edited row gives back the edited value.
                    Return CType(Me(Me.tableSYSTEM_INFO.CVPasswordColumn),String)
                Catch e As InvalidCastException
                    ' Converting DBNull.Value to String with CType raises InvalidCastException.
                    ' Catching it here and rethrowing a StrongTypingException, with the original
                    ' exception as its inner exception, gives callers a single exception type for
                    ' a null column across all the getters in this file.
                    Throw New StrongTypingException("The value for column 'CVPassword' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                ' The setter writes through the same indexer. DataRow therefore checks the value
                ' against the column's DataType, raises the table's ColumnChanging and
                ' ColumnChanged events, and marks an Unchanged row as Modified.
                Me(Me.tableSYSTEM_INFO.CVPasswordColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Uses the same read and write path as CVPassword. Neither accessor checks for empty text,
        ''' so an empty string is stored and returned unchanged, and only DBNull leads to the
        ''' exception.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CVCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.CVCodeColumn),String)
                Catch e As InvalidCastException
                    ' Reached only when the stored object cannot be cast to String, which for a
                    ' String column means it holds DBNull.
                    Throw New StrongTypingException("The value for column 'CVCode' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.CVCodeColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' LanviriaUserName and LanviriaPassword sit in two separate columns. Each is read and
        ''' written on its own, so nothing in this row keeps the two values consistent with each
        ''' other.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LanviriaUserName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.LanviriaUserNameColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'LanviriaUserName' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                ' Assigning here changes only this column. Setting the user name leaves
                ' LanviriaPassword as it was.
                Me(Me.tableSYSTEM_INFO.LanviriaUserNameColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property LanviriaPassword() As String
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.LanviriaPasswordColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'LanviriaPassword' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.LanviriaPasswordColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Returns the raw stored string. Neither accessor checks the format or scheme, so whatever
        ''' text the column holds is handed back exactly as stored.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property URL() As String
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.URLColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'URL' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.URLColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Mode is stored as free text rather than as a number or an enumeration. Any test against
        ''' it is a string comparison made by the caller.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Mode() As String
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.ModeColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'Mode' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.ModeColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Version is a String, so an ordinal comparison of two values is text ordering. For
        ''' example, "10" sorts before "9" because '1' comes before '9', unless the caller parses
        ''' the value first.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Version() As String
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.VersionColumn),String)
                Catch e As InvalidCastException
                    ' The same wrapping applies here, so a row whose Version is DBNull throws
                    ' StrongTypingException rather than returning an empty version.
                    Throw New StrongTypingException("The value for column 'Version' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.VersionColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' SigningName2 through SigningName5 form a numbered series of separate string columns.
        ''' Each property maps to its own column, so adding another member of the series needs a new
        ''' table column and a new property of this same shape.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SigningName2() As String
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.SigningName2Column),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'SigningName2' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                ' Writes only the SigningName2 column. The other members of the series are
                ' unaffected.
                Me(Me.tableSYSTEM_INFO.SigningName2Column) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SigningName3() As String
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.SigningName3Column),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'SigningName3' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.SigningName3Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same pattern as SigningName2. The number in the name selects a distinct column, not an
        ''' index into one shared value.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SigningName4() As String
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.SigningName4Column),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'SigningName4' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.SigningName4Column) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SigningName5() As String
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.SigningName5Column),String)
                Catch e As InvalidCastException
                    ' Gives the same exception for DBNull as the other signing names, so a caller
                    ' looping over the series can handle a missing entry in one place.
                    Throw New StrongTypingException("The value for column 'SigningName5' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.SigningName5Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' SAAgencyRef, CTAgencyRef and PAYEAgencyRef are three independent string columns that
        ''' share the same accessor shape. A null in one of them does not affect reading the others.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property SAAgencyRef() As String
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.SAAgencyRefColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'SAAgencyRef' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.SAAgencyRefColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CTAgencyRef() As String
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.CTAgencyRefColumn),String)
                Catch e As InvalidCastException
                    ' Only this column's value is checked here. A DBNull in CTAgencyRef throws
                    ' even when SAAgencyRef and PAYEAgencyRef are both set.
                    Throw New StrongTypingException("The value for column 'CTAgencyRef' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.CTAgencyRefColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PAYEAgencyRef() As String
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.PAYEAgencyRefColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'PAYEAgencyRef' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.PAYEAgencyRefColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Three user name and password pairs for R64_8 follow: the plain pair, the CT pair and the
        ''' PE pair. Each is stored in two separate columns, and R64_8Live after them is the only
        ''' Boolean in that group.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property R64_8UserName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.R64_8UserNameColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'R64_8UserName' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                ' The setter takes the value as given. Empty or whitespace text is stored as is
                ' and is not turned into DBNull.
                Me(Me.tableSYSTEM_INFO.R64_8UserNameColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property R64_8Password() As String
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.R64_8PasswordColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'R64_8Password' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.R64_8PasswordColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The CT pair has the same layout as R64_8UserName and R64_8Password. Only the column
        ''' objects differ.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property R64_8CTUserName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.R64_8CTUserNameColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'R64_8CTUserName' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.R64_8CTUserNameColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property R64_8CTPassword() As String
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.R64_8CTPasswordColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'R64_8CTPassword' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.R64_8CTPasswordColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The PE pair completes the three R64_8 credential pairs, again as two independent string
        ''' columns.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property R64_8PEUserName() As String
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.R64_8PEUserNameColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'R64_8PEUserName' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.R64_8PEUserNameColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property R64_8PEPassword() As String
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.R64_8PEPasswordColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'R64_8PEPassword' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.R64_8PEPasswordColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' For a Boolean column, CType unboxes the stored value, so a stored True is returned as
        ''' True. DBNull cannot be converted, so the caller gets StrongTypingException rather than a
        ''' default of False for a missing value.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property R64_8Live() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.R64_8LiveColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'R64_8Live' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                ' Assigning a Boolean stores a boxed value. The column's DataType governs what the
                ' indexer accepts.
                Me(Me.tableSYSTEM_INFO.R64_8LiveColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Boolean column with the same null behaviour as R64_8Live. Reading it when it holds
        ''' DBNull throws instead of yielding False.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TimesheetStartEndTimeColumns() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.TimesheetStartEndTimeColumnsColumn),Boolean)
                Catch e As InvalidCastException
                    ' The message literal is split across two source lines with & and a line
                    ' continuation. The joined text reads the same as the single-line messages,
                    ' including the closing 'is DBNull.'.
                    Throw New StrongTypingException("The value for column 'TimesheetStartEndTimeColumns' in table 'SYSTEM_INFO' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.TimesheetStartEndTimeColumnsColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Integer getter. A stored 3 comes back as 3, and a stored 0 comes back as 0, while DBNull
        ''' raises StrongTypingException. A read alone therefore separates an unset value from zero,
        ''' but only if the caller catches the exception.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property PromptUpdate() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.PromptUpdateColumn),Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'PromptUpdate' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                ' No range check happens before the write. Any Integer the column's type accepts,
                ' negative values included, is stored.
                Me(Me.tableSYSTEM_INFO.PromptUpdateColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Integer column with no bounds applied by either accessor. A stored 0 or a negative
        ''' number is returned as is, so any limit rule belongs to the caller.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property MaxMailMergeEmail() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.MaxMailMergeEmailColumn),Integer)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'MaxMailMergeEmail' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.MaxMailMergeEmailColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Boolean column read and written the same way as R64_8Live and
        ''' TimesheetStartEndTimeColumns.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property TC() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.TCColumn),Boolean)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'TC' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.TCColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Cosec_PresenterID, Cosec_AuthCode, CH_Email and Cosec_Country are four independent
        ''' string columns with identical accessors. Each throws on its own DBNull value.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Cosec_PresenterID() As String
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.Cosec_PresenterIDColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'Cosec_PresenterID' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.Cosec_PresenterIDColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Cosec_AuthCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.Cosec_AuthCodeColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'Cosec_AuthCode' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.Cosec_AuthCodeColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' CH_Email is returned as stored. No address format check is made here.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property CH_Email() As String
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.CH_EmailColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'CH_Email' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.CH_EmailColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property Cosec_Country() As String
            Get
                Try 
                    Return CType(Me(Me.tableSYSTEM_INFO.Cosec_CountryColumn),String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("The value for column 'Cosec_Country' in table 'SYSTEM_INFO' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableSYSTEM_INFO.Cosec_CountryColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataRow.IsNull with a column object returns True only when the stored value is DBNull.
        ''' An empty string counts as not null, so a row holding "" for COMPANY_NAME returns False.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsCOMPANY_NAMENull() As Boolean
            Return Me.IsNull(Me.tableSYSTEM_INFO.COMPANY_NAMEColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetCOMPANY_NAMENull()
            ' Convert.DBNull is DBNull.Value, so after this write IsCOMPANY_NAMENull returns True.
            ' The write goes through the indexer and is change tracked like any setter.
            Me(Me.tableSYSTEM_INFO.COMPANY_NAMEColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Tests SERIAL_NO for DBNull without converting the value, so no cast exception can arise
        ''' from this call.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSERIAL_NONull() As Boolean
            Return Me.IsNull(Me.tableSYSTEM_INFO.SERIAL_NOColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSERIAL_NONull()
            ' Uses the same column object as IsSERIAL_NONull, so clearing here is exactly what
            ' that test detects.
            Me(Me.tableSYSTEM_INFO.SERIAL_NOColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Lets a caller check for a missing START_DATE before using it, without relying on
        ''' catching an exception.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsSTART_DATENull() As Boolean
            Return Me.IsNull(Me.tableSYSTEM_INFO.START_DATEColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetSTART_DATENull()
            Me(Me.tableSYSTEM_INFO.START_DATEColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' ACTIVATION_PASSWORD and PASSWORD each have their own null test and null setter. Clearing
        ''' one leaves the other untouched.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsACTIVATION_PASSWORDNull() As Boolean
            Return Me.IsNull(Me.tableSYSTEM_INFO.ACTIVATION_PASSWORDColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetACTIVATION_PASSWORDNull()
            ' Storing DBNull here marks the row as changed, just like writing a real value.
            Me(Me.tableSYSTEM_INFO.ACTIVATION_PASSWORDColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsPASSWORDNull() As Boolean
            Return Me.IsNull(Me.tableSYSTEM_INFO.PASSWORDColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetPASSWORDNull()
            Me(Me.tableSYSTEM_INFO.PASSWORDColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' A DISCLAIMER of empty text is not null by this test. Only DBNull returns True.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsDISCLAIMERNull() As Boolean
            Return Me.IsNull(Me.tableSYSTEM_INFO.DISCLAIMERColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetDISCLAIMERNull()
            Me(Me.tableSYSTEM_INFO.DISCLAIMERColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' ADDRESS1, ADDRESS2 and ADDRESS3 are tested separately. A row can report ADDRESS2 as null
        ''' while ADDRESS1 and ADDRESS3 hold values.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsADDRESS1Null() As Boolean
            Return Me.IsNull(Me.tableSYSTEM_INFO.ADDRESS1Column)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetADDRESS1Null()
            Me(Me.tableSYSTEM_INFO.ADDRESS1Column) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsADDRESS2Null() As Boolean
            Return Me.IsNull(Me.tableSYSTEM_INFO.ADDRESS2Column)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetADDRESS2Null()
            ' Clears only ADDRESS2. The other address lines keep their stored values.
            Me(Me.tableSYSTEM_INFO.ADDRESS2Column) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Function IsADDRESS3Null() As Boolean
            Return Me.IsNull(Me.tableSYSTEM_INFO.ADDRESS3Column)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub SetADDRESS3Null()
            ' Last of the address setters. After this call IsADDRESS3Null returns True for this
            ' row.
            Me(Me.tableSYSTEM_INFO.ADDRESS3Column) = System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
