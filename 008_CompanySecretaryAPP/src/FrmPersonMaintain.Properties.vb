' Lets callers configure the person maintenance screen (mode, person or corporate, officer link,
' downloaded rows, navigation flags) and read results back, and creates a new person or corporate
' client. CreateNewPerson drives the save. Add_ClientStore builds a CLIENTSTORE row through
' PopulateClientRow, inserts it as an individual or a corporate according to IsHuman, and stores
' the returned key in PersonKey and _RefNoIn. CreateNewPerson then inserts individual details and,
' for some entity types, a company fields row, and finally calls Add_Contact. PopulateClientRow
' copies the form controls onto a row, and works out previous name columns from the loaded
' _tbl_Person record and the StorePrevious values.
Option Explicit On

Imports CompanySecretary_APP.General
Imports ClientManager_BLL
Imports System.Data.SqlClient
Imports ClientManager_DAL
Imports Janus.Windows.GridEX

Partial Public Class FrmPersonMaintain
    Inherits System.Windows.Forms.Form

#Region "Variables"

    Public Property HasCSJob() As Boolean
        Get
            Return _HasCSJob
        End Get
        Set(ByVal value As Boolean)
            _HasCSJob = value
        End Set
    End Property


    'access databases
    Public Property MyMode() As Modes
        Get
            ' Add_ClientStore reads this mode. Only Modes.ALLROLES makes it copy the new key and
            ' client name into General_SelectedClient.
            Return _MyMode
        End Get
        Set(ByVal value As Modes)
            _MyMode = value
        End Set
    End Property

    ' Comprehensive Companies House download
    Public Property Is_Download() As Boolean
        Get
            Return _Is_Download
        End Get
        Set(ByVal value As Boolean)
            _Is_Download = value
        End Set
    End Property

    'dataviews for comboboxes
    Private cco As CurrencyManager

    Public Property pOfficer() As AR_Officer
        Get
            Return _pOfficer
        End Get
        Set(ByVal value As AR_Officer)
            _pOfficer = value
        End Set
    End Property

    ''' <summary>
    ''' PopulateClientRow treats row 0 of this table as the saved record. When the table is empty,
    ''' previous names come only from the StorePrevious values.
    ''' </summary>
    Private Property tbl_Person() As DS_ClientManager.PersonDataTable
        Get
            Return _tbl_Person
        End Get
        Set(ByVal value As DS_ClientManager.PersonDataTable)
            _tbl_Person = value
        End Set
    End Property

    ' keep track of changes made to fields
    Public ReadOnly Property SessionChanges() As List(Of String)
        Get
            ' Returns the list object itself, so callers that add to or clear it change the form's
            ' own change list.
            Return Session_Changes
        End Get
    End Property


    Public Property RefNoIn() As Integer
        Get
            ' After a create, Add_ClientStore sets the backing field to the newly inserted key, so
            ' callers read the new reference here.
            Return _RefNoIn
        End Get
        Set(ByVal value As Integer)
            _RefNoIn = value
        End Set
    End Property

    ' Previous name
    ''' <summary>
    ''' Previous names captured during the session. PopulateClientRow writes them to the previous
    ''' name columns when they differ from the saved ones, or when no saved record is loaded.
    ''' </summary>
    Private Property StorePrevious_Title() As String
        Get
            Return _StorePrevious_Title
        End Get
        Set(ByVal value As String)
            _StorePrevious_Title = value
        End Set
    End Property
    Private Property StorePrevious_Surname() As String
        Get
            Return _StorePrevious_Surname
        End Get
        Set(ByVal value As String)
            _StorePrevious_Surname = value
        End Set
    End Property
    Private Property StorePrevious_Forenames() As String
        Get
            Return _StorePrevious_Forenames
        End Get
        Set(ByVal value As String)
            _StorePrevious_Forenames = value
        End Set
    End Property

    'this hold outside link to officerrows
    Public Property OfficerKey() As Integer
        Get
            Return _OfficerKey
        End Get
        Set(ByVal value As Integer)
            _OfficerKey = value
        End Set
    End Property

    'for print
    Public ReadOnly Property Person_Key() As Integer
        Get
            ' Reports PersonKey, which Add_ClientStore assigns from the insert call. It stays at
            ' its prior value until a create succeeds.
            Return PersonKey
        End Get
    End Property

    'for LLP
    Public Property Is_LLP() As Boolean
        Get
            Return _Is_LLP
        End Get
        Set(ByVal value As Boolean)
            _Is_LLP = value
        End Set
    End Property

    'For Guarantee - 19.0.8
    Public Property Is_Guarantee() As Boolean
        Get
            Return _Is_Guarantee
        End Get
        Set(ByVal value As Boolean)
            _Is_Guarantee = value
        End Set
    End Property

    'human or company
    Public Property IsHuman() As Boolean
        Get
            Return _IsHuman
        End Get
        Set(ByVal value As Boolean)
            _IsHuman = value
        End Set
    End Property

    'STANDALONE ONLY: being diverted from officer grid to open a company share holding
    Public WriteOnly Property OfficerNoFromGrid() As Long
        Set(ByVal value As Long)
            ' The grid's officer number is stored in SharesKey. There is no getter, so callers
            ' cannot read it back through this property.
            SharesKey = value
        End Set
    End Property

#End Region

#Region " rank / form enhancements variables "

    'always track last ribbon tab used for officers

    Public Property EntityType() As String
        Get
            ' PopulateClientRow overwrites fEntityType with the combo selection (people) or the
            ' mapped company type (corporates), so after a populate this matches the row's TYPE.
            Return fEntityType
        End Get
        Set(ByVal value As String)
            fEntityType = value
        End Set
    End Property
    Public ReadOnly Property FollowMe() As stcFollowMe
        Get
            Return m_FollowMe
        End Get
    End Property

    Public ReadOnly Property FollowPrevious() As Boolean
        Get
            Return m_Previous
        End Get
    End Property
    Public ReadOnly Property FollowNext() As Boolean
        Get
            Return m_Next
        End Get
    End Property
    Public Property PreviousEnabled() As Boolean
        Get
            Return m_PreviousEnabled
        End Get
        Set(ByVal value As Boolean)
            m_PreviousEnabled = value
        End Set
    End Property

    Public Property NextEnabled() As Boolean
        Get
            Return m_NextEnabled
        End Get
        Set(ByVal value As Boolean)
            m_NextEnabled = value
        End Set
    End Property
    Public Property LastRibbonTab() As Integer
        Get
            ' The stored value passes through CInt on every read, so it must fit in an Integer.
            Return CInt(iLastRibbonTab)
        End Get
        Set(ByVal value As Integer)
            iLastRibbonTab = value
        End Set
    End Property
#End Region

#Region " downloads variables "
    'downloads
    'a datarow sent into the screen 
    Public Property PSCDownload() As DataRow
        Get
            Return m_PSCDownloadDetail
        End Get
        Set(ByVal value As DataRow)
            m_PSCDownloadDetail = value
        End Set
    End Property
    '18.03.17
    Public Property OfficerDownloadBreakdown() As List(Of CHDownloadBreakdown)
    Public Property DownloadDiffList() As List(Of DownloadDifference)
#End Region

#Region "Form methods"
    ''' <summary>
    ''' create new client simply using name or, if absent, registration number or if neither then notification
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CreateNewPerson()
        ' Any exception from Add_ClientStore or the individual detail insert is reported in the
        ' outer Catch, which returns before Add_Contact runs.
        Dim bErr As Boolean = False
        Try
            'add common client store fields
            bErr = Add_ClientStore()
            ' Individual details are written only when the insert produced a positive key.
            If PersonKey > 0 Then
                'UPDATE ACCOUNT OFFICE REF:
                fAccOfficeRef = tb_AccountsOfficeRef.Text
                ' DATE OF DEATH:
                If tb_DeceasedDate.Text.Equals(UI.EmptyDateMask) Then
                    ' An untouched date mask becomes Date.MinValue. Any other text goes through
                    ' CDate, and text that is not a date throws into the outer Catch.
                    fDateOfDeath = Date.MinValue
                Else
                    fDateOfDeath = CDate(tb_DeceasedDate.Text)
                End If

                oClientStoreBLL.insertIndividualDetail(PersonKey, fAccOfficeRef, fDateOfDeath)
            End If

            'create matching company fields
            'addressable item or company
            If cboEntityType.SelectedValue = "Sole Trader" OrElse cboEntityType.SelectedValue = "Partnership" OrElse cboEntityType.SelectedValue = "Trust" OrElse cboEntityType.SelectedValue = "Other" Then

                ' Only Sole Trader, Partnership, Trust and Other get a ClientCompanyFields row.
                ' Every other entity type skips this block.
                Dim row As DS_ClientManager.ClientCompanyFieldsRow = tbl_ClientCompanyFields.NewRow

                PopulateCCFTableFromUI(row)

                ' This inner Catch reports its own failure but does not set bErr, so Add_Contact
                ' still runs after a failed company fields insert.
                Try
                    tbl_ClientCompanyFields.Rows.Add(row)
                    ' Passes row 0 of the table to Add. That is the row just added only if the
                    ' table held no rows beforehand.
                    oClientCompany.Add(tbl_ClientCompanyFields(0))
                Catch ex As Exception
                    MsgBox(ex.Message & vbNewLine & ex.StackTrace, MsgBoxStyle.Critical, "Create Client Company")
                End Try

            End If
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace, MsgBoxStyle.Critical, "Create New Person")
            Return
        End Try

        If Not bErr Then
            Try
                ' this just shows another tab - does no data work
                bErr = Add_Contact()
            Catch ex As Exception
                MsgBox(ex.Message & vbNewLine & ex.StackTrace, MsgBoxStyle.Critical, "Add Contact")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns blnError, which this method never sets to True. Failures reach the caller as
    ''' rethrown exceptions instead.
    ''' </summary>
    Private Function Add_ClientStore() As Boolean
        ' inserts common client settings (the difference is just name)
        ' o/s delete record from client store tables if an account exists for this entity.
        Dim blnError As Boolean = False
        Dim strGUID As String = String.Empty

        ' A new GUID is made on each call, so every inserted CLIENTSTORE row gets its own REPID.
        strGUID = GlobalFunctions.CreateSafeGUID

        Try
            '-------------------------------------------------------------------------------------------
            ' insert CLIENTSTORE record - either entity type (dropdown + invisible to user)
            ' or through SRODropDown making it possible to select and display text,
            ' used to filter overall list, using associated SROCode which is held on the Account table
            '-------------------------------------------------------------------------------------------
            Dim row As DS_ClientManager.CLIENTSTORERow = tbl_ClientStore.NewRow
            With row
                .REPID = strGUID
                .STATUS = "Active" ' user is unable to set this here - will be inserted in Opening Balances insert
                ' or deleted if user chooses not to complete codes (however Client store will have been updated
                ' with necessary and subsequent value if new opening balances entered for client)
                .TYPE = CStr(cboEntityType.SelectedValue)
                .ASSIGNEDTO = CStr(mccAssignedTo.Value)
                ' PopulateClientRow runs after these assignments and sets STATUS, ASSIGNEDTO and,
                ' in most cases, TYPE again from the form controls, so its values are the ones
                ' stored.
                PopulateClientRow(row)
            End With

            '//////////////////////////////////////////////////////////////////////////////////////////
            '//////////Need to Insert person record before linking it into an entity///////////////////
            '/////////////////////////////////////////////////////////////////////////////////////////
            If IsHuman Then
                ' Natural persons and corporates go through different insert calls. Each returns
                ' the new key, which CreateNewPerson and Person_Key then rely on.
                PersonKey = oClientStoreBLL.InsertIndividual(row)
            Else
                PersonKey = oClientStoreBLL.InsertPersonCorporate(row)
            End If

            ' update values in briefcase if necessary
            If _MyMode = Modes.ALLROLES Then
                ' The briefcase name uses the title box text, while the row's NAME uses the title
                ' control's value.
                General_SelectedClient.RefNo = PersonKey
                If IsHuman Then
                    General_SelectedClient.ClientName = MTitle.Text.Trim & " " & tb_Forenames.Text.Trim & " " & tb_Surname.Text.Trim
                Else
                    General_SelectedClient.ClientName = tb_Surname.Text.Trim
                End If
            End If

            ' Keeps RefNoIn in step with the key just created.
            _RefNoIn = PersonKey
        Catch ex As Exception
            ' Throw exception
            Throw
        End Try
        Return blnError
    End Function

    ''' <summary>
    ''' Fills the caller's row in place and also returns it. Person is only a second reference to
    ''' the same row, so every assignment below changes cRow directly.
    ''' </summary>
    Public Function PopulateClientRow(ByRef cRow As DS_ClientManager.CLIENTSTORERow) As DS_ClientManager.CLIENTSTORERow
        Dim Person As DS_ClientManager.CLIENTSTORERow = cRow

        If _IsHuman Then
            Person.Surname = tb_Surname.Text.Trim
            Person.Forename = tb_Forenames.Text.Trim
            Person.Title = CStr(MTitle.Value)
            ' The whole name is trimmed after joining, so an empty title or forename leaves no
            ' leading space in NAME.
            Person.NAME = (MTitle.Value.ToString.Trim & " " & tb_Forenames.Text.Trim & " " & tb_Surname.Text.Trim).ToString.Trim
            Person.Gender = CStr(cboGender.SelectedValue)
            ' Natural persons cannot be registered, so any registration number is cleared.
            Person.RegisteredNo = String.Empty ' registration not possible for natural persons
            ' Text that does not parse as a date stores a null date of birth rather than raising
            ' an error.
            If IsDate(tb_Dob.Text.Trim) Then Person.DateofBirth = CDate(tb_Dob.Text.Trim) Else Person.SetDateofBirthNull()
            ' This global flag decides whether nationality comes from the combo box or the plain
            ' text box.
            If ModGlobal.PMDebugNationality Then
                Person.Nationality = cbo_Nationality.Text
            Else
                Person.Nationality = tb_Nationality.Text()
            End If
            Person.NINO = tb_NINO.Text.Trim
            Person.Occupation = tb_DefaultOccupation.Text.Trim
            Person.EmployerReference = tb_EmployerRef.Text
            ' BNAME is touched only for Sole Trader, and empty text stores null. Other entity
            ' types keep whatever BNAME the row already held.
            If cboEntityType.SelectedValue = "Sole Trader" Then
                ' sole trader has one addressable item i.e. name / business name
                If tb_BusinessName.Text = String.Empty Then
                    Person.SetBNAMENull()
                Else
                    Person.BNAME = tb_BusinessName.Text
                End If
            End If
            ' TYPE is replaced when the entity type combo is shown or TYPE is still null.
            ' fEntityType is updated at the same time, so EntityType reports it.
            If cboEntityType.Visible Or Person.IsTYPENull Then
                Person.TYPE = CStr(cboEntityType.SelectedValue)
                fEntityType = CStr(cboEntityType.SelectedValue)
            End If

            ' default officer
            If _tbl_Person.Rows.Count > 0 Then
                'original values from DB Record
                If _tbl_Person(0).Title <> MTitle.Value Then
                    Person.PrevName_Title = _tbl_Person(0).Title
                    Person.PrevName_Surname = _tbl_Person(0).Surname
                    Person.PrevName_Forenames = _tbl_Person(0).Forenames
                End If
                If _tbl_Person(0).Surname <> tb_Surname.Text Then
                    Person.PrevName_Title = _tbl_Person(0).Title
                    Person.PrevName_Surname = _tbl_Person(0).Surname
                    Person.PrevName_Forenames = tbl_Person(0).Forenames
                End If
                If _tbl_Person(0).Forenames <> tb_Forenames.Text Then
                    Person.PrevName_Title = _tbl_Person(0).Title
                    Person.PrevName_Surname = _tbl_Person(0).Surname
                    Person.PrevName_Forenames = _tbl_Person(0).Forenames
                End If

                'self updates made during the session
                If _StorePrevious_Title <> _tbl_Person(0).PrevName_Title Then
                    Person.PrevName_Title = _StorePrevious_Title
                    Person.PrevName_Forenames = _StorePrevious_Forenames
                    Person.PrevName_Surname = _StorePrevious_Surname
                End If
                If _StorePrevious_Forenames <> _tbl_Person(0).PrevName_Forenames Then
                    Person.PrevName_Title = _StorePrevious_Title
                    Person.PrevName_Forenames = _StorePrevious_Forenames
                    Person.PrevName_Surname = _StorePrevious_Surname

                End If
                If _StorePrevious_Surname <> _tbl_Person(0).PrevName_Surname Then
                    Person.PrevName_Title = _StorePrevious_Title
                    Person.PrevName_Forenames = _StorePrevious_Forenames
                    Person.PrevName_Surname = _StorePrevious_Surname
                End If
            Else
                ' possibility of change of name updates whilst active screen and no save
                Person.PrevName_Title = _StorePrevious_Title
                ' With no saved record, the session values are written directly, even when they
                ' are empty.
                Person.PrevName_Forenames = _StorePrevious_Forenames
                Person.PrevName_Surname = _StorePrevious_Surname

            End If

        Else
            ' Corporates keep their name in the surname box and have no title or forenames.
            Person.NAME = tb_Surname.Text.Trim
            Person.RegisteredNo = tb_RegistrationNo.Text.Trim
            ' CosecType takes the selected entity type whether or not dd_CompanyType is enabled.
            If dd_CompanyType.Enabled Then
                ' company
                Person.CosecType = CStr(cboEntityType.SelectedValue)
            Else
                ' non addressable entity 
                Person.CosecType = CStr(cboEntityType.SelectedValue)
            End If
            ' TYPE is derived from CosecType through MapCompanyTypeToClientManager, not copied
            ' from the combo, and fEntityType follows it.
            If cboEntityType.SelectedValue IsNot Nothing OrElse Person.IsTYPENull Then
                Person.TYPE = ModGlobal.MapCompanyTypeToClientManager(Person.CosecType, False)
                fEntityType = Person.TYPE
            End If
            Person.PlaceOfReg = tb_PlaceOfRegistration.Text.Trim
            Person.GovLaw = tb_GoverningLaw.Text.Trim
            Person.LegalForm = tb_LegalForm.Text.Trim
            Person.EEA = cb_WithinTheEEA.Checked

            ' Corporates store the default officer's name on their own row.
            Person.OfficerSurname = tb_DefaultOfficerSurname.Text
            Person.OfficerForename = tb_DefaultOfficerForename.Text

            ' Corporates track only a previous surname. It comes from the saved record when the
            ' surname changed, or from the session value when nothing is loaded.
            If _tbl_Person.Rows.Count > 0 Then
                If _tbl_Person(0).Surname <> tb_Surname.Text Then
                    Person.PrevName_Surname = _tbl_Person(0).Surname
                End If
            Else
                ' possibility of change of name updates whilst active screen and no save
                Person.PrevName_Surname = StorePrevious_Surname
            End If
        End If

        'COMMON FIELDS
        Person.WEB = tb_Website.Text
        Person.UTR = tb_UTR.Text
        Person.TaxDistrict = tb_TaxDistrict.Text
        ' The PAYE reference is stored upper-cased. The other tax fields are copied exactly as
        ' typed.
        Person.PAYERef = tb_PAYERef.Text.ToUpper
        Person.PAYEDistrict = tb_PAYEDistrict.Text
        ' Populating the row also makes the status combo visible on the form.
        cboStatus.Visible = True
        ' A missing or empty status selection stores null, not an empty string.
        If cboStatus.SelectedValue Is Nothing _
        OrElse cboStatus.SelectedValue = String.Empty Then
            Person.SetSTATUSNull()
        Else
            Person.STATUS = CStr(cboStatus.SelectedValue)
        End If
        Person.UTYPE = cboUType.Text
        ' The text assigned just above is replaced here by either null (no selection) or the
        ' selected value.
        If cboUType.SelectedValue Is Nothing _
        OrElse cboUType.SelectedValue = String.Empty Then
            Person.SetUTYPENull()
        Else
            Person.UTYPE = CStr(cboUType.SelectedValue)
        End If
        ' An empty assignee stores null, which replaces the value Add_ClientStore set before
        ' calling this method.
        If mccAssignedTo.Value Is Nothing _
        OrElse mccAssignedTo.Value = String.Empty Then
            Person.SetASSIGNEDTONull()
        Else
            Person.ASSIGNEDTO = CStr(mccAssignedTo.Value)
        End If


        ' An authentication type with no selection stores an empty string rather than null. The
        ' matching values are copied untrimmed.
        If dd_Auth1.SelectedItem Is Nothing Then Person.Auth1_Text = String.Empty Else Person.Auth1_Text = CStr(dd_Auth1.SelectedItem)
        If dd_Auth2.SelectedItem Is Nothing Then Person.Auth2_Text = String.Empty Else Person.Auth2_Text = CStr(dd_Auth2.SelectedItem)
        If dd_Auth3.SelectedItem Is Nothing Then Person.Auth3_Text = String.Empty Else Person.Auth3_Text = CStr(dd_Auth3.SelectedItem)
        Person.Auth1_Value = tb_Auth1.Text
        Person.Auth2_Value = tb_Auth2.Text
        Person.Auth3_Value = tb_Auth3.Text

        ' Contact fields store null only when the text is exactly empty. Text made only of spaces
        ' is stored as typed.
        If tb_ContactName.Text = String.Empty Then Person.SetCONTACTNull() Else Person.CONTACT = tb_ContactName.Text
        If tb_ContactTelephone.Text = String.Empty Then Person.SetPHONENull() Else Person.PHONE = tb_ContactTelephone.Text
        If tb_ContactFax.Text = String.Empty Then Person.SetFAXNull() Else Person.FAX = tb_ContactFax.Text
        If tb_EmailAddress.Text = String.Empty Then Person.SetEMAILNull() Else Person.EMAIL = tb_EmailAddress.Text
        If tb_Mobile.Text = String.Empty Then Person.SetMOBILENull() Else Person.MOBILE = tb_Mobile.Text

        If tb_VATNo.Text = String.Empty Then Person.SetVATNoNull() Else Person.VATNo = tb_VATNo.Text

        ' May 2016 - not sure whether this should be here
        Person.VisibleToClientManager = Not cb_VisibleToClientManager.Checked
        ' The checkbox is inverted: when it is ticked, the row is not visible to Client Manager
        ' and gets no client ID.
        If Person.VisibleToClientManager = False Then
            ' A code is generated only when the reference box is blank and automatic individual
            ' IDs are switched on.
            If String.IsNullOrEmpty(tb_Reference.Text.Trim) AndAlso ClsUser.System.UseAutoIndividualID Then
                Dim ccode As New clsClientCode(1)
                Dim code As String
                ' CCDefault chooses the seed for the code. The three recognised names map to form
                ' fields, any other value uses Custom, and an empty default seeds with an empty
                ' string.
                If String.IsNullOrEmpty(ccode.CCDefault) Then
                    code = String.Empty
                Else
                    Select Case ccode.CCDefault.ToLower
                        Case "forename"
                            code = tb_Forenames.Text
                        Case "surname"
                            code = tb_Surname.Text
                        Case "contact name 1"
                            code = Trim(tb_Forenames.Text.Trim & " " & tb_Surname.Text.Trim)
                        Case Else
                            code = ccode.Custom
                    End Select
                End If

                ' The generated code is upper-cased and written back to the reference box, so the
                ' form shows it and the next line reads it.
                tb_Reference.Text = clsOptionsManager.getNextClientCode(ccode, code).ToUpper
            End If
            Person.CLIENTID = tb_Reference.Text.Trim.ToUpper
        Else
            ' Rows visible to Client Manager always store an empty client ID, whatever the
            ' reference box holds.
            Person.CLIENTID = String.Empty
        End If

        Person.DESCRIPTION = tb_Info.Text
        Person.OpenspaceUsername = tb_OSUsername.Text
        Person.ClientConsentGiven = cb_ConsentGiven.Checked

        ' Only the local alias is cleared. The caller's row keeps every value set above.
        Person = Nothing
        Return cRow
    End Function

#End Region

End Class
