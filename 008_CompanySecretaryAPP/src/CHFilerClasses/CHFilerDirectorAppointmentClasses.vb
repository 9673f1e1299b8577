' Defines XML-serializable data shapes for persons with significant control and compares them with
' downloaded records. NatureOfControlDetail and LLPNatureOfControlDetail each hold an array of
' nature-of-control entries, which XmlSerializer reads and writes as repeated NatureOfControl
' elements. Each of those two classes also has an Equals overload that checks the array against a
' list of PSCNatureOfControl items and rebuilds its DownloadDifferences list on every call, so
' callers call Equals first and read the list afterwards. DownloadedPSCBasic holds the name parts
' of an individual or corporate body, plus collections for linked statements and nature-of-control
' data, and builds display names from them.
Imports System.Xml
Imports System.Xml.Serialization
Namespace CHFilerClasses

    ''' <summary>
    ''' Plain pair of text properties; with no serialization attributes, XmlSerializer maps each
    ''' public property to an element of the same name.
    ''' </summary>
    Public Class LegalPersonIdentificationType
        Private _LawGoverned As String
        Public Property LawGoverned() As String
            Get
                Return _LawGoverned
            End Get
            Set(ByVal value As String)
                _LawGoverned = value
            End Set
        End Property
        Private _LegalForm As String
        Public Property LegalForm() As String
            Get
                Return _LegalForm
            End Get
            Set(ByVal value As String)
                _LegalForm = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Wraps the nature-of-control entries of a company filing and records how they differ from a
    ''' downloaded list of PSCNatureOfControl items.
    ''' </summary>
    Public Class NatureOfControlDetail


        ''' <summary>
        ''' Created once in the constructor and cleared at the start of each Equals(list) call, so
        ''' the same list instance is reused and its contents describe only the most recent
        ''' comparison.
        ''' </summary>
        Private m_lstDownloadDifference As List(Of ClientManager_BLL.DownloadDifference)
        Private _NatureOfControl As NatureOfControlsType()
        ''' <summary>
        ''' Because the attribute sits on an array, XmlSerializer writes one NatureOfControl element
        ''' per entry with no wrapping element, and reads repeated elements back into the array.
        ''' </summary>
        <XmlElement("NatureOfControl", GetType(NatureOfControlsType))> _
        Public Property NatureOfControl() As NatureOfControlsType()
            Get
                Return _NatureOfControl
            End Get
            Set(ByVal value As NatureOfControlsType())
                _NatureOfControl = value
            End Set
        End Property
        ''' <summary>
        ''' Kept out of the XML because it is comparison output rather than filing data; callers can
        ''' still add to or clear the returned list directly.
        ''' </summary>
        <XmlIgnore>
        Public ReadOnly Property DownloadDifferences As List(Of ClientManager_BLL.DownloadDifference)
            Get
                Return m_lstDownloadDifference
            End Get
        End Property
        ''' <summary>
        ''' XmlSerializer needs this public parameterless constructor, and it guarantees
        ''' DownloadDifferences is never Nothing before the first comparison.
        ''' </summary>
        Public Sub New()
            m_lstDownloadDifference = New List(Of ClientManager_BLL.DownloadDifference)
        End Sub
        ''' <summary>
        ''' Runs four checks in order, all adding to DownloadDifferences: the trust/firm suffix of
        ''' the first entry on each side, own entries with no exact text match in lst, lst items
        ''' whose condition category has no own entry, and pairs that share a ten-character prefix
        ''' but differ in full text. Returns True only when no difference was added. NatureOfControl
        ''' and lst must both be set, because their Count is read directly.
        ''' </summary>
        Public Overloads Function Equals(ByVal lst As List(Of ClientManager_BLL.PSCs.PSCNatureOfControl)) As Boolean
            Dim blnAccountType As Boolean = False
            ' Ends each scan of the own array holding the kind of the last OWNERSHIPO or
            ' RIGHTTOSHA entry in it (True for surplus), or its initial False if there is none;
            ' the second check uses it to label condition 1 differences.
            Dim blnTypeDodToShareSurplus As Boolean = False
            Dim XMLStatementLeft As String
            Dim nocLeft As String
            Dim nocRight As String
            ' Clearing first means a failed earlier comparison leaves nothing behind, so the count
            ' test at the end reflects this call alone.
            m_lstDownloadDifference.Clear()

            Dim adx As String
            ' Only element 0 is inspected; its text ending in _AS_FIRM gives FIRM, ending in
            ' _AS_TRUST gives TRUST, and anything else, or an empty array, gives an empty string.
            If Me.NatureOfControl.Count > 0 Then
                If Me.NatureOfControl(0).ToString.EndsWith("_AS_FIRM") Then
                    adx = "FIRM"
                ElseIf Me.NatureOfControl(0).ToString.EndsWith("_AS_TRUST") Then
                    adx = "TRUST"
                Else
                    adx = String.Empty
                End If
            Else
                adx = String.Empty
            End If

            Dim rightNOC As String
            ' Same classification applied to the XMLStatement of the first downloaded item, so
            ' later items with other suffixes do not affect this check.
            If lst.Count > 0 Then
                If lst(0).XMLStatement.EndsWith("_AS_FIRM") Then
                    rightNOC = "FIRM"
                ElseIf lst(0).XMLStatement.EndsWith("_AS_TRUST") Then
                    rightNOC = "TRUST"
                Else
                    rightNOC = String.Empty
                End If
            Else
                rightNOC = String.Empty
            End If

            ' Example: own first entry ends in _AS_TRUST and the first downloaded item ends in
            ' _AS_FIRM, so TRUST differs from FIRM and one difference is recorded; two empty
            ' results count as equal.
            If adx <> rightNOC Then
                ' The held suffix is passed first and the downloaded one second.
                m_lstDownloadDifference.Add(New ClientManager_BLL.DownloadDifference("Significant influence Trust/Firm", ClientManager_BLL.Utility.PSCFields.SignificantInfluenceTrustFirm, rightNOC, adx))
            End If


            ' First check: an own entry counts as matched only if its text equals some
            ' XMLStatement exactly, so a different band under the same category is still reported
            ' here.
            For Each noc As NatureOfControlsType In Me.NatureOfControl
                blnAccountType = False

                For i As Integer = 0 To lst.Count - 1
                    If noc.ToString = lst(i).XMLStatement Then
                        blnAccountType = True
                    End If
                Next
                If Not blnAccountType Then
                    ' The category is decided by the first ten characters of the entry text; any
                    ' prefix outside these five cases adds nothing.
                    Select Case Left(noc.ToString, 10)
                        Case "RIGHTTOSHA"
                            m_lstDownloadDifference.Add(New ClientManager_BLL.DownloadDifference("Right to share surplus", ClientManager_BLL.Utility.PSCFields.NatureOfControl, "DOES NOT APPLY", noc.ToString))
                        Case "OWNERSHIPO"
                            m_lstDownloadDifference.Add(New ClientManager_BLL.DownloadDifference("Ownership of shares", ClientManager_BLL.Utility.PSCFields.NatureOfControl, "DOES NOT APPLY", noc.ToString))
                        Case "VOTINGRIGH"
                            m_lstDownloadDifference.Add(New ClientManager_BLL.DownloadDifference("Voting rights", ClientManager_BLL.Utility.PSCFields.VotingRights, "DOES NOT APPLY", noc.ToString))
                        Case "RIGHTTOAPP"
                            ' For the appoint and influence categories the difference is recorded
                            ' as False against True instead of the entry text, treating these as
                            ' yes/no flags.
                            m_lstDownloadDifference.Add(New ClientManager_BLL.DownloadDifference("Right to appoint", ClientManager_BLL.Utility.PSCFields.RightToAppoint, Boolean.FalseString, Boolean.TrueString))
                        Case "SIGINFLUEN"
                            m_lstDownloadDifference.Add(New ClientManager_BLL.DownloadDifference("Significant influence", ClientManager_BLL.Utility.PSCFields.SignificantInfluence, Boolean.FalseString, Boolean.TrueString))
                    End Select
                End If
            Next

            ' Second check: for each downloaded item, scan the own array to see whether any own
            ' entry falls in the category that the item's ConditionOrdinal denotes.
            For Each ob As ClientManager_BLL.PSCs.PSCNatureOfControl In lst
                blnAccountType = False
                For i As Integer = 0 To Me.NatureOfControl.Count - 1
                    ' Prefix to ordinal mapping: OWNERSHIPO and RIGHTTOSHA both map to 1,
                    ' VOTINGRIGH to 2, RIGHTTOAPP to 3 and SIGINFLUEN to 4. Example: an item with
                    ' ordinal 2 is matched by any own entry starting VOTINGRIGH, whatever its
                    ' band.
                    Select Case Left(_NatureOfControl(i).ToString, 10)
                        Case "OWNERSHIPO"
                            blnTypeDodToShareSurplus = False
                            If ob.ConditionOrdinal = 1 Then
                                blnAccountType = True
                            End If
                        Case "RIGHTTOSHA"
                            blnTypeDodToShareSurplus = True
                            If ob.ConditionOrdinal = 1 Then
                                blnAccountType = True
                            End If
                        Case "VOTINGRIGH"
                            If ob.ConditionOrdinal = 2 Then
                                blnAccountType = True
                            End If
                        Case "RIGHTTOAPP"
                            If ob.ConditionOrdinal = 3 Then
                                blnAccountType = True
                            End If
                        Case "SIGINFLUEN"
                            If ob.ConditionOrdinal = 4 Then
                                blnAccountType = True
                            End If
                    End Select
                Next
                ' No own entry covers this category, so the downloaded statement is reported with
                ' an empty own side.
                If Not blnAccountType Then
                    Select Case ob.ConditionOrdinal
                        Case 1
                            ' Condition 1 is shared by ownership and surplus, so the label comes
                            ' from the kind of the last such own entry scanned, falling back to
                            ' ownership.
                            If Not blnTypeDodToShareSurplus Then
                                m_lstDownloadDifference.Add(New ClientManager_BLL.DownloadDifference("Ownership of shares", ClientManager_BLL.Utility.PSCFields.NatureOfControl, ob.XMLStatement, String.Empty))
                            Else
                                m_lstDownloadDifference.Add(New ClientManager_BLL.DownloadDifference("Right to share surplus", ClientManager_BLL.Utility.PSCFields.NatureOfControl, ob.XMLStatement, String.Empty))
                            End If
                        Case 2
                            m_lstDownloadDifference.Add(New ClientManager_BLL.DownloadDifference("Voting rights", ClientManager_BLL.Utility.PSCFields.VotingRights, ob.XMLStatement, String.Empty))
                        Case 3
                            ' Conditions 3 and 4 are reported only when the downloaded statement
                            ' is the text True; a downloaded False with no own entry counts as
                            ' agreement.
                            If ob.XMLStatement = Boolean.TrueString Then
                                m_lstDownloadDifference.Add(New ClientManager_BLL.DownloadDifference("Right to appoint", ClientManager_BLL.Utility.PSCFields.RightToAppoint, ob.XMLStatement, String.Empty))
                            End If
                        Case 4
                            If ob.XMLStatement = Boolean.TrueString Then
                                m_lstDownloadDifference.Add(New ClientManager_BLL.DownloadDifference("Significant influence", ClientManager_BLL.Utility.PSCFields.SignificantInfluence, ob.XMLStatement, String.Empty))
                            End If
                    End Select
                End If
            Next

            ' Third check: pairs each downloaded item with the first own entry that shares its
            ' ten-character prefix and reports the pair when the full texts differ.
            For i As Integer = 0 To lst.Count - 1
                blnAccountType = False
                XMLStatementLeft = ""
                nocLeft = ""

                For ii As Integer = 0 To Me.NatureOfControl.Count - 1
                    ' The flag stops later own entries from being compared once a prefix match is
                    ' found, so each downloaded item yields at most one difference here.
                    If blnAccountType = False Then
                        XMLStatementLeft = Left(Me.NatureOfControl(ii).ToString, 10)
                        nocLeft = Left(lst(i).XMLStatement, 10)
                        If XMLStatementLeft = nocLeft Then
                            blnAccountType = True
                            nocLeft = lst(i).XMLStatement
                            nocRight = Me.NatureOfControl(ii).ToString
                            ' An exact match leaves the inner loop, so identical entries add
                            ' nothing. Example: own and downloaded texts both start OWNERSHIPO but
                            ' end differently, giving one Ownership difference with the downloaded
                            ' text first and the own text second.
                            If Me.NatureOfControl(ii).ToString = lst(i).XMLStatement Then
                                Exit For
                            End If
                            Select Case XMLStatementLeft
                                Case "RIGHTTOSHA"
                                    m_lstDownloadDifference.Add(New ClientManager_BLL.DownloadDifference("Nature Of Control - Surplus", ClientManager_BLL.Utility.PSCFields.NatureOfControl, nocLeft, nocRight))
                                Case "OWNERSHIPO"
                                    m_lstDownloadDifference.Add(New ClientManager_BLL.DownloadDifference("Nature Of Control - Ownership", ClientManager_BLL.Utility.PSCFields.NatureOfControl, nocLeft, nocRight))
                                Case "VOTINGRIGH"
                                    m_lstDownloadDifference.Add(New ClientManager_BLL.DownloadDifference("Nature Of Control - Voting rights", ClientManager_BLL.Utility.PSCFields.VotingRights, nocLeft, nocRight))
                                Case "RIGHTTOAPP"
                                    m_lstDownloadDifference.Add(New ClientManager_BLL.DownloadDifference("Nature Of Control - Right to appoint director", ClientManager_BLL.Utility.PSCFields.RightToAppoint, nocLeft, nocRight))
                                Case "SIGINFLUEN"
                                    m_lstDownloadDifference.Add(New ClientManager_BLL.DownloadDifference("Nature Of Control - Significant influence", ClientManager_BLL.Utility.PSCFields.SignificantInfluence, nocLeft, nocRight))
                            End Select

                        End If
                    End If
                Next
            Next

            ' Assigning to the function name sets the return value; any difference from any of the
            ' checks makes the result False.
            If m_lstDownloadDifference.Count = 0 Then
                Equals = True
            Else
                Equals = False

            End If


        End Function

        Public Overrides Function Equals(ByVal obj As Object) As Boolean
            Dim blnReturn As Boolean = True

            If obj IsNot Nothing Then
                If obj.ToString = "PSCIndividualNote" Then
                    Dim objIndividual As ClientManager_BLL.PSCs.PSCIndividualNote = CType(obj, ClientManager_BLL.PSCs.PSCIndividualNote)
                ElseIf obj.ToString = "PSCCorporateNote" Then

                End If
            End If
            Return blnReturn
        End Function

        ''' <summary>
        ''' Returns a fixed label rather than any content, so every instance produces the same text.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return "NatureOfControlDetail"
        End Function
    End Class

    ''' <summary>
    ''' Counterpart of NatureOfControlDetail for entries typed as LLPNatureOfControlsType, with the
    ''' same serialization shape and the same comparison output.
    ''' </summary>
    Public Class LLPNatureOfControlDetail


        Private m_lstDownloadDifference As List(Of ClientManager_BLL.DownloadDifference)
        Private _NatureOfControl As LLPNatureOfControlsType()
        <XmlElement("NatureOfControl", GetType(LLPNatureOfControlsType))> _
        Public Property NatureOfControl() As LLPNatureOfControlsType()
            Get
                Return _NatureOfControl
            End Get
            Set(ByVal value As LLPNatureOfControlsType())
                _NatureOfControl = value
            End Set
        End Property

        Public Overrides Function ToString() As String
            Return "LLPNatureOfControlDetail"
        End Function


        <XmlIgnore>
        Public ReadOnly Property DownloadDifferences As List(Of ClientManager_BLL.DownloadDifference)
            Get
                Return m_lstDownloadDifference
            End Get
        End Property
        Public Sub New()
            m_lstDownloadDifference = New List(Of ClientManager_BLL.DownloadDifference)
        End Sub

        ''' <summary>
        ''' Same four checks as NatureOfControlDetail.Equals(list): suffix of the first entries, own
        ''' entries without an exact match, downloaded categories without an own entry, and
        ''' same-prefix pairs whose texts differ. The result is True only when DownloadDifferences
        ''' ends up empty. NatureOfControl and lst must both be set.
        ''' </summary>
        Public Overloads Function Equals(ByVal lst As List(Of ClientManager_BLL.PSCs.PSCNatureOfControl)) As Boolean
            Dim blnAccountType As Boolean = False
            Dim blnTypeDodToShareSurplus As Boolean = False
            Dim XMLStatementLeft As String
            Dim nocLeft As String
            Dim nocRight As String
            m_lstDownloadDifference.Clear()

            Dim adx As String
            ' Reads the property without Me, which refers to the same array as the field; an empty
            ' array yields an empty suffix.
            If NatureOfControl.Count > 0 Then
                If NatureOfControl(0).ToString.EndsWith("_AS_FIRM") Then
                    adx = "FIRM"
                ElseIf NatureOfControl(0).ToString.EndsWith("_AS_TRUST") Then
                    adx = "TRUST"
                Else
                    adx = String.Empty
                End If
            Else
                adx = String.Empty
            End If

            Dim rightNOC As String
            If lst.Count > 0 Then
                If lst(0).XMLStatement.EndsWith("_AS_FIRM") Then
                    rightNOC = "FIRM"
                ElseIf lst(0).XMLStatement.EndsWith("_AS_TRUST") Then
                    rightNOC = "TRUST"
                Else
                    rightNOC = String.Empty
                End If
            Else
                rightNOC = String.Empty
            End If

            If adx <> rightNOC Then
                m_lstDownloadDifference.Add(New ClientManager_BLL.DownloadDifference("Significant influence Trust/Firm", ClientManager_BLL.Utility.PSCFields.SignificantInfluenceTrustFirm, rightNOC, adx))
            End If

            ' Own entries with no exact XMLStatement match are reported with DOES NOT APPLY, or as
            ' False against True for appoint and influence.
            For Each noc As LLPNatureOfControlsType In Me.NatureOfControl
                blnAccountType = False

                For i As Integer = 0 To lst.Count - 1
                    If noc.ToString = lst(i).XMLStatement Then
                        blnAccountType = True
                    End If
                Next
                If Not blnAccountType Then
                    Select Case Left(noc.ToString, 10)
                        Case "OWNERSHIPO"
                            m_lstDownloadDifference.Add(New ClientManager_BLL.DownloadDifference("Ownership of shares", ClientManager_BLL.Utility.PSCFields.NatureOfControl, "DOES NOT APPLY", noc.ToString))
                        Case "RIGHTTOSHA"
                            m_lstDownloadDifference.Add(New ClientManager_BLL.DownloadDifference("Right to share surplus", ClientManager_BLL.Utility.PSCFields.NatureOfControl, "DOES NOT APPLY", noc.ToString))
                        Case "VOTINGRIGH"
                            m_lstDownloadDifference.Add(New ClientManager_BLL.DownloadDifference("Voting rights", ClientManager_BLL.Utility.PSCFields.VotingRights, "DOES NOT APPLY", noc.ToString))
                        Case "RIGHTTOAPP"
                            m_lstDownloadDifference.Add(New ClientManager_BLL.DownloadDifference("Right to appoint", ClientManager_BLL.Utility.PSCFields.RightToAppoint, Boolean.FalseString, Boolean.TrueString))
                        Case "SIGINFLUEN"
                            m_lstDownloadDifference.Add(New ClientManager_BLL.DownloadDifference("Significant influence", ClientManager_BLL.Utility.PSCFields.SignificantInfluence, Boolean.FalseString, Boolean.TrueString))
                    End Select
                End If
            Next

            ' Each downloaded item is checked for an own entry in its ordinal's category, using
            ' the same prefix to ordinal mapping as the company class.
            For Each ob As ClientManager_BLL.PSCs.PSCNatureOfControl In lst
                blnAccountType = False
                For i As Integer = 0 To NatureOfControl.Count - 1
                    ' Case order differs from the company class but has no effect, since each
                    ' prefix appears in only one case.
                    Select Case Left(_NatureOfControl(i).ToString, 10)
                        Case "RIGHTTOSHA"
                            blnTypeDodToShareSurplus = True
                            If ob.ConditionOrdinal = 1 Then
                                blnAccountType = True
                            End If
                        Case "OWNERSHIPO"
                            blnTypeDodToShareSurplus = False
                            If ob.ConditionOrdinal = 1 Then
                                blnAccountType = True
                            End If
                        Case "VOTINGRIGH"
                            If ob.ConditionOrdinal = 2 Then
                                blnAccountType = True
                            End If
                        Case "RIGHTTOAPP"
                            If ob.ConditionOrdinal = 3 Then
                                blnAccountType = True
                            End If
                        Case "SIGINFLUEN"
                            If ob.ConditionOrdinal = 4 Then
                                blnAccountType = True
                            End If
                    End Select
                Next
                If Not blnAccountType Then
                    Select Case ob.ConditionOrdinal
                        Case 1
                            If Not blnTypeDodToShareSurplus Then
                                m_lstDownloadDifference.Add(New ClientManager_BLL.DownloadDifference("Ownership of shares", ClientManager_BLL.Utility.PSCFields.NatureOfControl, ob.XMLStatement, String.Empty))
                            Else
                                m_lstDownloadDifference.Add(New ClientManager_BLL.DownloadDifference("Right to share surplus", ClientManager_BLL.Utility.PSCFields.NatureOfControl, ob.XMLStatement, String.Empty))
                            End If
                        Case 2
                            m_lstDownloadDifference.Add(New ClientManager_BLL.DownloadDifference("Voting rights", ClientManager_BLL.Utility.PSCFields.VotingRights, ob.XMLStatement, String.Empty))
                        Case 3
                            If ob.XMLStatement = Boolean.TrueString Then
                                m_lstDownloadDifference.Add(New ClientManager_BLL.DownloadDifference("Right to appoint", ClientManager_BLL.Utility.PSCFields.RightToAppoint, ob.XMLStatement, String.Empty))
                            End If
                        Case 4
                            If ob.XMLStatement = Boolean.TrueString Then
                                m_lstDownloadDifference.Add(New ClientManager_BLL.DownloadDifference("Significant influence", ClientManager_BLL.Utility.PSCFields.SignificantInfluence, ob.XMLStatement, String.Empty))
                            End If
                    End Select
                End If
            Next

            ' For each downloaded item, only the first own entry with the same ten-character
            ' prefix is compared, and a difference is added when the full texts differ.
            For i As Integer = 0 To lst.Count - 1
                blnAccountType = False
                XMLStatementLeft = ""
                nocLeft = ""

                For ii As Integer = 0 To NatureOfControl.Count - 1
                    If blnAccountType = False Then
                        XMLStatementLeft = Left(NatureOfControl(ii).ToString, 10)
                        nocLeft = Left(lst(i).XMLStatement, 10)
                        If XMLStatementLeft = nocLeft Then
                            blnAccountType = True
                            nocLeft = lst(i).XMLStatement
                            nocRight = NatureOfControl(ii).ToString
                            If NatureOfControl(ii).ToString = lst(i).XMLStatement Then
                                Exit For
                            End If
                            Select Case XMLStatementLeft
                                Case "OWNERSHIPO"
                                    m_lstDownloadDifference.Add(New ClientManager_BLL.DownloadDifference("Nature Of Control - Ownership", ClientManager_BLL.Utility.PSCFields.NatureOfControl, nocLeft, nocRight))
                                Case "RIGHTTOSHA"
                                    m_lstDownloadDifference.Add(New ClientManager_BLL.DownloadDifference("Nature Of Control - Surplus", ClientManager_BLL.Utility.PSCFields.NatureOfControl, nocLeft, nocRight))

                                Case "VOTINGRIGH"
                                    m_lstDownloadDifference.Add(New ClientManager_BLL.DownloadDifference("Nature Of Control - Voting rights", ClientManager_BLL.Utility.PSCFields.VotingRights, nocLeft, nocRight))
                                Case "RIGHTTOAPP"
                                    m_lstDownloadDifference.Add(New ClientManager_BLL.DownloadDifference("Nature Of Control - Right to appoint director", ClientManager_BLL.Utility.PSCFields.RightToAppoint, nocLeft, nocRight))
                                Case "SIGINFLUEN"
                                    m_lstDownloadDifference.Add(New ClientManager_BLL.DownloadDifference("Nature Of Control - Significant influence", ClientManager_BLL.Utility.PSCFields.SignificantInfluence, nocLeft, nocRight))
                            End Select


                        End If
                    End If
                Next
            Next

            ' Returns True only when all four checks added nothing.
            If m_lstDownloadDifference.Count = 0 Then
                Equals = True
            Else
                Equals = False

            End If


        End Function
    End Class

    ''' <summary>
    ''' Holds one downloaded person with significant control, either an individual with title,
    ''' forenames and surname or a corporate body whose name is kept in the surname field, plus
    ''' collections for linked statements and nature-of-control data.
    ''' </summary>
    Public Class DownloadedPSCBasic
        Protected m_Title As String
        Protected m_Forename As String
        Protected m_Surname As String
        Protected m_LinkedStatements As List(Of PSCLinkedStatement)
        Protected m_lstForenames As List(Of String)
        Protected m_IsCorporate As Boolean
        Protected m_lstNatureOfControls As List(Of String)
        Protected m_lstConditionNumbers As List(Of Integer)
        ''' <summary>
        ''' Keyed by integer; the constructor creates it empty and NatureOfControlDictionary exposes
        ''' it for callers to fill.
        ''' </summary>
        Protected m_dicNatureControls As Dictionary(Of Integer, String)

        Private _Status As String
        Public Property Status() As String
            Get
                Return _Status
            End Get
            Set(ByVal value As String)
                _Status = value
            End Set
        End Property
        Private _Type As String
        Public Property Type() As String
            Get
                Return _Type
            End Get
            Set(ByVal value As String)
                _Type = value
            End Set
        End Property

        ''' <summary>
        ''' Creates every collection, so the read-only collection properties return usable empty
        ''' lists rather than Nothing.
        ''' </summary>
        Public Sub New()
            m_lstForenames = New List(Of String)
            m_LinkedStatements = New List(Of PSCLinkedStatement)
            m_lstForenames = New List(Of String)
            m_lstNatureOfControls = New List(Of String)
            m_lstConditionNumbers = New List(Of Integer)
            m_dicNatureControls = New Dictionary(Of Integer, String)

        End Sub

        ''' <summary>
        ''' Builds a display name on each read. Corporate bodies return the surname field alone.
        ''' Individuals join title, non-empty forenames and surname with single spaces, adding a
        ''' space only after existing text. Example: title Dr, forenames A, empty, B and surname C
        ''' give "Dr A B C".
        ''' </summary>
        Public ReadOnly Property Name As String
            Get
                Dim sb As New System.Text.StringBuilder
                Dim strForenames As String = String.Empty


                ' Appending a Nothing string adds nothing, so a corporate body with no surname set
                ' yields an empty name.
                If IsCorporate Then
                    sb.Append(m_Surname)
                Else
                    If m_lstForenames IsNot Nothing AndAlso m_lstForenames.Count > 0 Then
                        ' Each non-empty forename is added with a leading space and the running
                        ' text is trimmed, which removes the space before the first one.
                        For Each strST As String In m_lstForenames
                            If ClientManager_BLL.GlobalFunctions.NzString(strST, "") <> String.Empty Then
                                strForenames &= " " & strST
                            End If
                            strForenames = strForenames.Trim
                        Next
                    End If

                    ' If the title is empty, the forenames start the name with no leading space.
                    sb.Append(m_Title)
                    If sb.Length > 0 Then
                        If Not String.IsNullOrEmpty(strForenames) Then
                            sb.Append(" " & strForenames)
                        End If
                    Else
                        If Not String.IsNullOrEmpty(strForenames) Then
                            sb.Append(strForenames)
                        End If
                    End If

                    ' Reads through the Surname property, which turns Nothing into an empty
                    ' string, so an individual with no surname still ends without a trailing
                    ' value.
                    If sb.Length > 0 Then
                        sb.Append(" " & Surname)
                    Else
                        sb.Append(Surname)
                    End If
                End If

                Return sb.ToString
            End Get
        End Property

        Public Property Title() As String
            Get
                Return m_Title
            End Get
            Set(ByVal value As String)
                m_Title = value
            End Set
        End Property

        ''' <summary>
        ''' Keeps m_Forename as the primary forename and also holds it at the front of the Forenames
        ''' list.
        ''' </summary>
        Public Property Forename() As String
            Get
                ' Normalises Nothing to an empty string and stores it, so later reads and
                ' comparisons see text.
                If m_Forename Is Nothing Then m_Forename = ""
                Return m_Forename
            End Get
            Set(ByVal value As String)
                ' Removes the first copy of the value before inserting it at index 0. Example:
                ' list B, A and setting A gives A, B. The list must not have been replaced with
                ' Nothing through Forenames, because Count is read directly.
                If m_lstForenames.Count > 0 AndAlso m_lstForenames.Contains(value) Then
                    m_lstForenames.Remove(value)
                End If
                m_Forename = value
                m_lstForenames.Insert(0, value)
            End Set
        End Property
        Public Property Forenames() As List(Of String)
            Get
                Return m_lstForenames
            End Get
            Set(ByVal value As List(Of String))
                m_lstForenames = value
            End Set
        End Property

        ''' <summary>
        ''' Joins forenames with single spaces, adding m_Forename at the front only when the list
        ''' does not already contain it. Example: m_Forename A with list B, C gives "A B C", while
        ''' list A, B gives "A B".
        ''' </summary>
        Public ReadOnly Property ForenamesToString As String
            Get
                Dim sb As New Text.StringBuilder
                'AFTER DOWNLOAD OF CONNECTED STATEMEMTS
                'FOREANSM,FOREANAME2,FOREANAME3 etc the foreource,foreanme2,foreaname3 constiute the m_Foreanme and the m_ForenaneList. the first forename is added to the m_forenamelist also.
                'NOT AFTER DOWNLOAD OF CONNECTED STATEMENTS
                If Not String.IsNullOrEmpty(m_Forename) AndAlso (m_lstForenames Is Nothing OrElse Not m_lstForenames.Contains(m_Forename)) Then sb.Append(m_Forename)

                ' Empty list entries are skipped, and a separating space is added only after
                ' existing text.
                If Not m_lstForenames Is Nothing AndAlso m_lstForenames.Count > 0 Then
                    For Each strForename As String In m_lstForenames
                        If sb.Length = 0 Then
                            If Not String.IsNullOrEmpty(strForename) Then sb.Append(strForename)
                        Else
                            If Not String.IsNullOrEmpty(strForename) Then sb.Append(" " & strForename)
                        End If
                    Next
                    Return sb.ToString.Trim
                Else
                    Return sb.ToString.Trim
                End If
            End Get
        End Property

        Public Property Surname() As String
            Get
                ' Like Forename, stores an empty string in place of Nothing on first read.
                If m_Surname Is Nothing Then m_Surname = ""
                Return m_Surname
            End Get
            Set(ByVal value As String)
                m_Surname = value
            End Set
        End Property

        Public Property IsCorporate() As Boolean
            Get
                Return m_IsCorporate
            End Get
            Set(ByVal value As Boolean)
                m_IsCorporate = value
            End Set
        End Property
        Public Property Links() As List(Of PSCLinkedStatement)
            Get
                Return m_LinkedStatements
            End Get
            Set(ByVal value As List(Of PSCLinkedStatement))
                m_LinkedStatements = value
            End Set
        End Property
        ''' <summary>
        ''' The reference is read-only, but callers add to and clear the list itself, which the
        ''' constructor creates empty.
        ''' </summary>
        Public ReadOnly Property NatureOfControls As List(Of String)
            Get
                Return m_lstNatureOfControls
            End Get
        End Property
        Public ReadOnly Property ConditionNumbers As List(Of Integer)
            Get
                Return m_lstConditionNumbers
            End Get
        End Property
        Public ReadOnly Property NatureOfControlDictionary As Dictionary(Of Integer, String)
            Get
                Return m_dicNatureControls
            End Get
        End Property

        ''' <summary>
        ''' Returns a fixed label regardless of content.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return "DownloadPSCBasic"
        End Function
    End Class

End Namespace
