' Compares values downloaded from an outside source with what a form's controls and officer grid
' rows currently hold, and colours each one to show the result: White or bg_Color for a match,
' Own_Color for an existing value that differs, and CH_Color where the downloaded value has been
' written into the control for a new record. The ToolTip is the shared store between passes. The
' comparison methods put the downloaded text in it when a value differs, and the toggle overloads
' of Set_CHView later read it back to swap the shown text with the stored text. Officer rows are
' matched through AR_LoadData lookups that report an error count and, in the breakdown variant,
' fill breakdown objects for the caller. A comparison pass must run before any toggle pass,
' because the toggles decide what to do from both the tooltip text and the background colour that
' the comparison left behind.
Imports CompanySecretary_APP.CHFilerClasses
Imports ClientManager_BLL

Namespace General
    Public Class DownloadView

        ''' <summary>
        ''' Background for a control whose current value differs from the downloaded one. The toggle
        ''' overloads test BackColor against this exact colour to decide which way to swap, so
        ''' changing it between a comparison pass and a toggle pass makes the toggles take the wrong
        ''' branch.
        ''' </summary>
        Public Shared Property Own_Color As Color = Color.LightSteelBlue
        ''' <summary>
        ''' Background for a control that is showing the downloaded value. It is tested by equality
        ''' in the toggle overloads, just like Own_Color.
        ''' </summary>
        Public Shared Property CH_Color As Color = Color.Khaki
        ''' <summary>
        ''' Neutral background applied on cancel and to matching grid rows.
        ''' </summary>
        Public Shared Property bg_Color As Color = Color.White
        ''' <summary>
        ''' Background restored on cancel for controls whose Tag is "c"; every other control goes
        ''' back to bg_Color instead.
        ''' </summary>
        Public Shared Property org_Color As Color = Color.FromArgb(255, 233, 227)
        ''' <summary>
        ''' Compares one control with the downloaded FieldIn and colours it. The branch is chosen by
        ''' the exact runtime type name, so a subclass of a listed control falls into Case Else.
        ''' TooltipIn is a ToolTip for every control branch but must be the List(Of AR_Officer) from
        ''' the download for the GridEX branch. The result is True only when an existing record is
        ''' found to differ, never on cancel or for a new record.
        ''' </summary>
        Public Shared Function Set_CHView(ControlIn As Object, TooltipIn As Object, FieldIn As String, Optional Cancelled_In As Boolean = False,
                                          Optional IsNew_In As Boolean = False, Optional ValueCell_In As Integer = 0,
                                          Optional Cosec_OfficerList_In As List(Of AR_Officer) = Nothing) As Boolean


            ' Fresh format styles are built on every call and only their BackColor is set, so grid
            ' rows take the shared colour properties as they are at call time.
            Dim Own_Format As New Janus.Windows.GridEX.GridEXFormatStyle
            Dim CH_Format As New Janus.Windows.GridEX.GridEXFormatStyle
            Dim bg_Format As New Janus.Windows.GridEX.GridEXFormatStyle


            Dim comboSelectedItem As Janus.Windows.EditControls.UIComboBoxItem = Nothing

            Dim bChange_This As Boolean = False
            Dim bChange_Short_Form As Boolean = False

            Own_Format.BackColor = Own_Color
            CH_Format.BackColor = CH_Color
            bg_Format.BackColor = bg_Color


            ' The function name acts as the result variable, so every early Exit Function before a
            ' later assignment returns False.
            Set_CHView = False 'True = THERE WAS A CHANGE

            Dim Control_Instance As Control = DirectCast(ControlIn, Control)
            ' FieldIn goes through ReplaceXMLEntities once, before the branch is chosen, so every
            ' case compares and displays the converted text.
            FieldIn = ReplaceXMLEntities(FieldIn)

            ' The type-name string must match the full .NET name exactly; an unlisted type reaches
            ' the message box in Case Else.
            Select Case Control_Instance.GetType().ToString
                Case "System.Windows.Forms.TextBox"
                    Dim ctooltip As ToolTip = DirectCast(TooltipIn, ToolTip)
                    Dim ctext As TextBox = DirectCast(ControlIn, TextBox)
                    ' The control is unlocked first so that a lock left by an earlier new-record
                    ' pass does not stay; this happens even when the empty check below exits
                    ' straight away.
                    ctext.ReadOnly = False

                    ' When both sides are empty there is nothing to compare, so colours are left
                    ' as they were and False is returned. This check comes before the cancel
                    ' check, so a cancel on an empty box does not reset its colour.
                    If String.IsNullOrEmpty(FieldIn) And String.IsNullOrEmpty(ctext.Text) Then
                        Exit Function
                    End If

                    Dim sTextBoxVal As String = ctext.Text
                    ' The text box side is upper-cased and trimmed, and the field side gets the
                    ' same treatment below, so " abc " and "ABC" count as equal.
                    Dim sTextBoxUcase As String = sTextBoxVal.ToUpper.Trim
                    Dim sFieldVal As String
                    If String.IsNullOrEmpty(FieldIn) Then
                        sFieldVal = ""
                    Else
                        sFieldVal = FieldIn
                    End If

                    Dim sFieldValUcase As String


                    sFieldValUcase = sFieldVal.ToUpper.Trim
                    ' Cancel restores the background according to Tag and leaves the tooltip as it
                    ' is.
                    If Cancelled_In = True Then
                        If ctext.Tag = "c" Then
                            ctext.BackColor = org_Color
                        Else
                            ctext.BackColor = bg_Color
                        End If
                        Exit Function
                    End If

                    ' A match is painted White rather than bg_Color, so it follows bg_Color only
                    ' while the two are the same.
                    If sTextBoxUcase = sFieldValUcase Then
                        ctext.BackColor = Color.White
                    Else
                        ' New record: the downloaded value replaces the text, the box is locked,
                        ' and the tooltip is cleared. The toggle overload depends on this empty
                        ' tooltip plus CH_Color to know that the box is showing downloaded data.
                        If IsNew_In = True Then
                            ctooltip.SetToolTip(ctext, "")
                            ctext.Text = FieldIn
                            ctext.BackColor = CH_Format.BackColor
                            ctext.ReadOnly = True
                        Else
                            ' Existing record: the user's text stays, the downloaded text is
                            ' parked in the tooltip for the toggle, and the box is flagged as a
                            ' change.
                            ctooltip.SetToolTip(ctext, FieldIn)
                            ctext.BackColor = Own_Format.BackColor
                            Set_CHView = True
                        End If
                    End If
                ' Same flow as the TextBox branch, except that the comparison upper-cases without
                ' trimming, so a trailing space on either side counts as a difference.
                Case "Janus.Windows.GridEX.EditControls.EditBox"
                    Dim cEditBox As Janus.Windows.GridEX.EditControls.EditBox
                    Dim ctooltip As ToolTip = DirectCast(TooltipIn, ToolTip)
                    cEditBox = DirectCast(ControlIn, Janus.Windows.GridEX.EditControls.EditBox)
                    cEditBox.ReadOnly = False
                    ' The fore colour is reset to black in case an earlier styling pass changed
                    ' it.
                    cEditBox.ForeColor = Color.Black

                    If String.IsNullOrEmpty(FieldIn) And String.IsNullOrEmpty(cEditBox.Text) Then
                        Exit Function
                    End If

                    Dim sTextBoxVal As String = cEditBox.Text.ToUpper

                    Dim sFieldVal As String
                    If String.IsNullOrEmpty(FieldIn) Then
                        sFieldVal = ""
                    Else
                        sFieldVal = FieldIn
                    End If

                    Dim sFieldValUcase As String = sFieldVal.ToUpper

                    If Cancelled_In = True Then
                        If cEditBox.Tag = "c" Then
                            cEditBox.BackColor = org_Color
                        Else
                            cEditBox.BackColor = bg_Color
                        End If
                        Exit Function
                    End If

                    If sTextBoxVal = sFieldValUcase Then
                        cEditBox.BackColor = Color.White
                    Else
                        If IsNew_In = True Then
                            ctooltip.SetToolTip(cEditBox, "")
                            cEditBox.Text = FieldIn
                            cEditBox.BackColor = CH_Format.BackColor
                            cEditBox.ReadOnly = True
                        Else
                            ctooltip.SetToolTip(cEditBox, FieldIn)
                            cEditBox.BackColor = Own_Format.BackColor
                            Set_CHView = True
                        End If
                    End If
                ' The numeric box compares its Value with FieldIn instead of comparing text, and
                ' the FieldIn <> "" guard below means an empty download never counts as a match
                ' against a box that has a value.
                Case "Janus.Windows.GridEX.EditControls.NumericEditBox"
                    Dim cEditBox As Janus.Windows.GridEX.EditControls.NumericEditBox
                    Dim ctooltip As ToolTip = DirectCast(TooltipIn, ToolTip)
                    cEditBox = DirectCast(ControlIn, Janus.Windows.GridEX.EditControls.NumericEditBox)
                    cEditBox.ReadOnly = False
                    cEditBox.ForeColor = Color.Black

                    If String.IsNullOrEmpty(FieldIn) And String.IsNullOrEmpty(cEditBox.Text) Then
                        Exit Function
                    Else
                        If String.IsNullOrEmpty(FieldIn) Then
                            ' FieldIn is normalised to an empty string so that the later
                            ' comparisons and the Text assignment never work on Nothing.
                            FieldIn = ""
                        End If
                    End If

                    If Cancelled_In = True Then
                        If cEditBox.Tag = "c" Then
                            cEditBox.BackColor = org_Color
                        Else
                            cEditBox.BackColor = bg_Color
                        End If
                        Exit Function
                    End If

                    ' When FieldIn is blank the Else runs, so a new record clears the box and
                    ' locks it, and an existing one is flagged with an empty tooltip.
                    If FieldIn <> "" AndAlso cEditBox.Value = FieldIn Then
                        cEditBox.BackColor = Color.White
                    Else
                        If IsNew_In = True Then
                            ctooltip.SetToolTip(cEditBox, "")
                            cEditBox.Text = FieldIn
                            cEditBox.BackColor = CH_Format.BackColor
                            cEditBox.ReadOnly = True
                        Else
                            ctooltip.SetToolTip(cEditBox, FieldIn)
                            cEditBox.BackColor = Own_Format.BackColor
                            Set_CHView = True
                        End If
                    End If
                ' Slashes are stripped only for the emptiness test, so a date-style mask showing
                ' nothing but its separators counts as empty. The equality test further down still
                ' uses the raw Text, exactly and case-sensitively.
                Case "System.Windows.Forms.MaskedTextBox"
                    Dim ctooltip As ToolTip = DirectCast(TooltipIn, ToolTip)
                    Dim cMTBox As MaskedTextBox = DirectCast(ControlIn, MaskedTextBox)
                    cMTBox.ReadOnly = False
                    cMTBox.ForeColor = Color.Black


                    Dim sMaskedText As String = cMTBox.Text.Replace("/", "").Trim
                    If String.IsNullOrEmpty(FieldIn) And String.IsNullOrEmpty(sMaskedText) Then
                        Exit Function
                    End If


                    If Cancelled_In = True Then
                        If cMTBox.Tag = "c" Then
                            cMTBox.BackColor = org_Color
                        Else
                            cMTBox.BackColor = bg_Color
                        End If
                        Exit Function
                    End If

                    If cMTBox.Text = FieldIn Then
                        cMTBox.BackColor = Color.White
                    Else
                        ' An empty masked box and a download of the literal word "None" are
                        ' treated as matching.
                        If cMTBox.Text = "" And FieldIn = "None" Then
                            cMTBox.BackColor = Color.White
                        Else
                            If IsNew_In = True Then
                                ctooltip.SetToolTip(cMTBox, "")
                                cMTBox.Text = FieldIn
                                cMTBox.BackColor = CH_Format.BackColor
                                cMTBox.ReadOnly = True
                            Else
                                ctooltip.SetToolTip(cMTBox, FieldIn)
                                cMTBox.BackColor = Own_Format.BackColor
                                Set_CHView = True
                            End If
                        End If

                    End If
                ' The calendar branch restores bg_Color on cancel whatever the Tag, unlike the
                ' text branches.
                Case "Janus.Windows.CalendarCombo.CalendarCombo"
                    Dim ctooltip As ToolTip = DirectCast(TooltipIn, ToolTip)
                    Dim cCalendarCombo As Janus.Windows.CalendarCombo.CalendarCombo = DirectCast(ControlIn, Janus.Windows.CalendarCombo.CalendarCombo)
                    cCalendarCombo.ReadOnly = False
                    cCalendarCombo.ForeColor = Color.Black

                    If String.IsNullOrEmpty(FieldIn) And cCalendarCombo.IsNullDate Then
                        Exit Function
                    End If

                    If Cancelled_In = True Then
                        cCalendarCombo.BackColor = bg_Color
                        Exit Function
                    End If

                    'SHOULD WORK FOR ALL CONDITIONS
                    If IsDate(FieldIn) Or IsDate(cCalendarCombo.Value) Then
                        ' Reached only when FieldIn or the current value parses as a date; when
                        ' neither does, the control is simply painted White further down and
                        ' nothing is flagged. A new record always takes the downloaded text here,
                        ' even when the current date already matches.
                        If IsNew_In = True Then
                            ctooltip.SetToolTip(cCalendarCombo, "")
                            cCalendarCombo.Text = FieldIn
                            cCalendarCombo.BackColor = CH_Format.BackColor
                            cCalendarCombo.ReadOnly = True
                        Else
                            If cCalendarCombo.Text = FieldIn Then
                                cCalendarCombo.BackColor = Color.White
                            Else
                                ' A download that is not a date (for example an empty one, while
                                ' the control holds a date) is stored as an empty tooltip. The
                                ' toggle then treats the download as blank and sets IsNullDate
                                ' instead of calling CDate on the text.
                                If IsDate(FieldIn) = False Then FieldIn = ""
                                ctooltip.SetToolTip(cCalendarCombo, FieldIn)
                                cCalendarCombo.BackColor = Own_Format.BackColor
                                Set_CHView = True
                            End If
                        End If
                    Else
                        cCalendarCombo.BackColor = Color.White
                    End If

                    Exit Function
                ' The multi-column combo compares its Value, trimmed and upper-cased, with
                ' FieldIn. Besides the combo background it also restyles every row of its
                ' drop-down list so that the downloaded choice can be seen there.
                Case "Janus.Windows.GridEX.EditControls.MultiColumnCombo"
                    Dim ctooltip As ToolTip = DirectCast(TooltipIn, ToolTip)
                    Dim ccolumncombo As Janus.Windows.GridEX.EditControls.MultiColumnCombo = DirectCast(ControlIn, Janus.Windows.GridEX.EditControls.MultiColumnCombo)
                    Dim cGrid As Janus.Windows.GridEX.GridEXRow
                    ccolumncombo.ForeColor = Color.Black
                    Dim sValue As String

                    ' A combo with no selection compares as an empty string.
                    If ccolumncombo.Value IsNot Nothing Then
                        sValue = ccolumncombo.Value
                    Else
                        sValue = String.Empty
                    End If

                    ' Cancel clears the tooltip as well and resets every drop-down row to the
                    ' background style.
                    If Cancelled_In = True Then
                        If ccolumncombo.Tag = "c" Then
                            ccolumncombo.BackColor = org_Color
                        Else
                            ccolumncombo.BackColor = bg_Color
                        End If
                        ctooltip.SetToolTip(ccolumncombo, "")
                        ccolumncombo.DropDownList.BackColor = bg_Format.BackColor
                        For r As Integer = 0 To ccolumncombo.DropDownList.RowCount - 1
                            cGrid = ccolumncombo.DropDownList.GetRow(r)
                            cGrid.RowStyle = bg_Format
                        Next
                        Exit Function
                    End If

                    If Trim(UCase(sValue)) = Trim(UCase(FieldIn)) Then
                        ctooltip.SetToolTip(ccolumncombo, "")
                        ccolumncombo.BackColor = bg_Color

                        ccolumncombo.DropDownList.BackColor = bg_Format.BackColor
                        For r As Integer = 0 To ccolumncombo.DropDownList.RowCount - 1
                            cGrid = ccolumncombo.DropDownList.GetRow(r)
                            cGrid.RowStyle = bg_Format
                        Next
                    Else
                        ' A combo showing "UNDEF" (any case, trimmed) against an empty download
                        ' counts as a match.
                        If Trim(UCase(sValue)) = "UNDEF" And FieldIn = "" Then
                            ctooltip.SetToolTip(ccolumncombo, "")
                            ccolumncombo.BackColor = bg_Color
                            ccolumncombo.DropDownList.BackColor = bg_Format.BackColor
                            For r As Integer = 0 To ccolumncombo.DropDownList.RowCount - 1
                                cGrid = ccolumncombo.DropDownList.GetRow(r)
                                cGrid.RowStyle = bg_Format
                            Next
                        Else
                            ' New record: the tooltip keeps the downloaded text, and each
                            ' drop-down row whose ValueCell_In cell equals FieldIn (trimmed,
                            ' case-insensitive) is painted CH_Format and selected. If several rows
                            ' match, the last one wins; if none match, the Value is left as it
                            ' was. The combo background is not changed here, and the result stays
                            ' False.
                            If IsNew_In = True Then
                                ctooltip.SetToolTip(ccolumncombo, FieldIn)
                                For r As Integer = 0 To ccolumncombo.DropDownList.RowCount - 1
                                    cGrid = ccolumncombo.DropDownList.GetRow(r)
                                    Dim cGridfield As String = cGrid.Cells(ValueCell_In).Value.ToString
                                    If Trim(LCase(cGridfield)) = Trim(LCase(FieldIn)) Then
                                        cGrid.RowStyle = CH_Format
                                        ccolumncombo.Value = cGridfield
                                    End If
                                Next
                            Else
                                ' Existing record: the combo is flagged Own_Color with the
                                ' download in its tooltip and the result set to True, and all
                                ' drop-down rows go back to the background style.
                                ctooltip.SetToolTip(ccolumncombo, FieldIn)
                                If (sValue.ToUpper.Trim = FieldIn.ToUpper.Trim) Then
                                    ccolumncombo.BackColor = bg_Color
                                Else
                                    ccolumncombo.BackColor = Own_Format.BackColor
                                    Set_CHView = True
                                End If
                                Dim fieldvalue As String
                                For r As Integer = 0 To ccolumncombo.DropDownList.RowCount - 1
                                    cGrid = ccolumncombo.DropDownList.GetRow(r)
                                    fieldvalue = cGrid.Cells(ValueCell_In).Value.ToString
                                    cGrid.RowStyle = bg_Format
                                Next

                            End If
                        End If
                    End If
                ' For the officer grid, TooltipIn carries the downloaded officer list. Each row is
                ' turned into surname, forename, role title and date-of-birth keys and looked up
                ' through AR_LoadData, which reports how many fields differ through ErrorCount.
                Case "Janus.Windows.GridEX.GridEX"
                    Dim mydoc As New AR_LoadData
                    Dim cGrid As Janus.Windows.GridEX.GridEX = DirectCast(ControlIn, Janus.Windows.GridEX.GridEX)
                    cGrid.BackColor = bg_Color
                    cGrid.ForeColor = Color.Black
                    Dim myArray As System.Collections.Generic.List(Of AR_Officer)
                    myArray = DirectCast(TooltipIn, System.Collections.Generic.List(Of AR_Officer))
                    'FOR THE OFFICERS
                    Dim cRow As Janus.Windows.GridEX.GridEXRow
                    For Each cRow In cGrid.GetRows
                        Dim sTitle As String = ""
                        Dim sFname As String = ""
                        Dim sSname As String = ""
                        Dim sDOB As String = ""
                        Dim bIsCorp As Boolean = False
                        Dim chOffice As AR_Officer = New AR_Officer

                        bIsCorp = CBool(cRow.Cells("IsCorporation").Value)

                        If bIsCorp = True Then
                            ' A corporate officer is looked up by its whole name as the surname
                            ' key, with blank forename and date of birth.
                            sSname = CStr(cRow.Cells("Name").Value)
                            sTitle = GetCoTypeDesc(cRow.Cells("OfficerTypeID").Value.ToString, bIsCorp)
                            sDOB = ""
                            sFname = ""
                        Else

                            Dim myN As String
                            myN = cRow.Cells("name").Value
                            Dim nameArray() As String
                            nameArray = SplitName(myN)
                            Dim myF As String = ""
                            Dim mySname As String = ""

                            ' Walks the space-split name: a leading courtesy title from the fixed,
                            ' case-sensitive list is dropped, the last token is the surname, and
                            ' the tokens in between are joined as forenames. For example, "Mr John
                            ' Paul Smith" gives forename "John Paul" and surname "Smith". A single
                            ' token "Smith" becomes the forename with an empty surname, because
                            ' the index-0 test is checked first.
                            For Count As Integer = 0 To nameArray.Length - 1
                                If Count = 0 Then
                                    If nameArray(Count) = "Mr" Or nameArray(Count) = "Mrs" Or nameArray(Count) = "Miss" Or nameArray(Count) = "Lord" Or nameArray(Count) = "Ms" Or nameArray(Count) = "Dr" Or nameArray(Count) = "Sir" Then
                                    Else
                                        myF = nameArray(Count)
                                    End If
                                ElseIf Count = nameArray.Length - 1 Then
                                    mySname = nameArray(Count)
                                Else
                                    If myF.Length = 0 Then
                                        myF = nameArray(Count)
                                    Else
                                        myF = myF & " " & nameArray(Count)
                                    End If
                                End If
                            Next
                            sSname = mySname
                            sFname = myF
                            ' The title key is the officer-type description from GetCoTypeDesc,
                            ' not the courtesy title dropped above.
                            sTitle = GetCoTypeDesc(cRow.Cells("OfficerTypeID").Value.ToString, bIsCorp)

                            If IsDBNull(cRow.Cells("dob").Value) Then
                                sDOB = ""
                            Else
                                ' The date of birth is formatted with ToShortDateString, so the
                                ' key follows the current culture's short date pattern.
                                Dim chDOB As Date = cRow.Cells("dob").Value
                                sDOB = chDOB.ToShortDateString
                            End If

                        End If


                        Dim ErrorCount As Integer = 0

                        ' The debug flag is copied onto the lookup object before every call.
                        mydoc.PMDebug = PMDebugVersion

                        ' A non-empty OfficerName means the row matched a downloaded officer. A
                        ' positive ErrorCount then flags the row and sets the result to True. An
                        ' unmatched row is only touched on cancel, when its style and OUTSTATUS
                        ' image are reset.
                        If String.IsNullOrEmpty(mydoc.Return_SingleOfficerByKeysWithErrors(sSname, sFname, sTitle, sDOB, myArray, Cosec_OfficerList_In, ErrorCount).OfficerName) = False Then
                            If Cancelled_In = True Then
                                cRow.RowStyle = bg_Format
                            Else
                                If ErrorCount <= 0 Then
                                    cRow.RowStyle = bg_Format
                                Else
                                    cRow.RowStyle = Own_Format
                                    Set_CHView = True
                                End If
                            End If
                        Else
                            If Cancelled_In = True Then
                                cRow.RowStyle = bg_Format
                                cRow.Cells("OUTSTATUS").ImageIndex = -1
                            End If
                        End If
                    Next
                ' The UI combo first restyles every item whose text equals FieldIn
                ' (case-insensitive), painting it white on cancel or Khaki otherwise, and
                ' remembers the last such item. Cancel does not exit this branch, so the
                ' comparison below still runs afterwards.
                Case "Janus.Windows.EditControls.UIComboBox"
                    Dim ckdCombo As Janus.Windows.EditControls.UIComboBox = DirectCast(ControlIn, Janus.Windows.EditControls.UIComboBox)
                    ' USE THIS COMBOBOX MEMBER VARIABLE SO A JANUS COMBO-BOX CAN BE USED

                    Dim CH_Format2 As New Janus.Windows.GridEX.GridEXFormatStyle
                    Dim own_Format2 As New Janus.Windows.GridEX.GridEXFormatStyle
                    Dim ctooltip As ToolTip = DirectCast(TooltipIn, ToolTip)
                    Dim sValue As String
                    ' These local styles use literal colours that equal the shared defaults, so
                    ' changing Own_Color or CH_Color does not affect this branch.
                    CH_Format2.BackColor = Color.Khaki
                    CH_Format2.ForeColor = Color.Black
                    own_Format2.BackColor = Color.LightSteelBlue
                    own_Format2.ForeColor = Color.Black

                    ckdCombo.ForeColor = Color.Black

                    For Each item As Janus.Windows.EditControls.UIComboBoxItem In ckdCombo.Items
                        If item.Text.ToLower = FieldIn.ToLower Then
                            If Cancelled_In = True Then
                                item.FormatStyle.BackColor = Color.White
                                item.FormatStyle.ForeColor = Color.Black
                            Else
                                item.FormatStyle.BackColor = CH_Format2.BackColor
                                item.FormatStyle.ForeColor = CH_Format2.ForeColor
                                comboSelectedItem = item
                            End If
                        End If
                    Next

                    ' New record: the item matched above is selected and the whole combo is
                    ' painted Khaki with an empty tooltip.
                    If IsNew_In = True Then
                        ckdCombo.SelectedIndex = ckdCombo.Items.IndexOf(comboSelectedItem)
                        ckdCombo.BackColor = CH_Format2.BackColor
                        ctooltip.SetToolTip(ckdCombo, "")
                    Else
                        ' Existing record: if nothing is selected, that also counts as a
                        ' difference, and the combo is flagged with the download in its tooltip.
                        If ckdCombo.SelectedIndex >= 0 Then
                            If ckdCombo.SelectedItem.Text.ToLower = FieldIn.ToLower() Then
                                ckdCombo.BackColor = Color.White
                                ctooltip.SetToolTip(ckdCombo, "")
                            Else
                                ckdCombo.BackColor = Color.LightSteelBlue
                                ctooltip.SetToolTip(ckdCombo, FieldIn)
                                Set_CHView = True
                            End If
                        Else
                            ckdCombo.BackColor = Color.LightSteelBlue
                            ctooltip.SetToolTip(ckdCombo, FieldIn)
                            Set_CHView = True
                        End If
                    End If

                ' The check box expects FieldIn to be Boolean text such as "True" or "False";
                ' Convert.ToBoolean and CBool raise an exception for other text. The tooltip holds
                ' the words CHECKED or UNCHECKED rather than the raw value.
                Case "System.Windows.Forms.CheckBox"

                    Dim ctooltip As ToolTip = DirectCast(TooltipIn, ToolTip)
                    Dim ckdCheck As CheckBox = DirectCast(ControlIn, CheckBox)
                    If IsNew_In = True Then
                        ckdCheck.BackColor = Color.Khaki
                        ckdCheck.Checked = Convert.ToBoolean(FieldIn)
                        ctooltip.SetToolTip(ckdCheck, "UNCHECKED")
                    Else

                        If ckdCheck.Checked = CBool(FieldIn) Then
                            ckdCheck.BackColor = Color.White
                        Else
                            ckdCheck.BackColor = Color.LightSteelBlue
                            ' FieldIn is converted implicitly to Boolean to choose the tooltip
                            ' wording for the downloaded state.
                            If (FieldIn) Then
                                ctooltip.SetToolTip(ckdCheck, "CHECKED")
                            Else
                                ctooltip.SetToolTip(ckdCheck, "UNCHECKED")
                            End If

                            Set_CHView = True
                        End If
                    End If

                Case Else
                    ' An unsupported control type only shows a message, and the result stays
                    ' False.
                    MsgBox("Unknown Control Type is " & Control_Instance.GetType.FullName.ToString)
            End Select

        End Function
        ''' <summary>
        ''' Treats several controls, such as the lines of an address, as one unit. The concatenated
        ''' control texts are compared exactly and case-sensitively with the concatenated downloaded
        ''' fields, so text that moves between lines without changing its characters still matches:
        ''' "1 High" and "St" equal "1 Hig" and "hSt".
        ''' </summary>
        Public Shared Function Set_CHViewAddressBlock(lstCtls As List(Of Control), ToolTipIn As ToolTip, lstFields As List(Of String), Optional IsCancel As Boolean = False, Optional IsNew As Boolean = False) As Boolean
            Dim tooltip As ToolTip = ToolTipIn
            Dim sb As New Text.StringBuilder
            ' CHField keeps the downloaded lines separated by CRLF so that the whole block reads
            ' properly in one tooltip.
            For Each field In lstFields
                sb.Append(field & vbCrLf)
            Next
            Dim CHField As String = sb.ToString
            sb.Clear()
            ' CurrentDetails has no separators, so it can be compared with the concatenated
            ' control texts.
            For Each field In lstFields
                sb.Append(field)
            Next


            Dim CurrentDetails As String = sb.ToString

            sb.Clear()
            For Each c In lstCtls
                sb.Append(c.Text)
            Next
            Dim OldDetails As String = sb.ToString
            ' Cancel restores each control separately according to its own Tag.
            If IsCancel Then
                For Each c In lstCtls
                    If c.Tag = "c" Then
                        c.BackColor = org_Color
                    Else
                        c.BackColor = bg_Color
                    End If
                Next
            Else
                If OldDetails = CurrentDetails Then
                    For Each c In lstCtls
                        c.BackColor = Color.White
                    Next
                Else
                    ' New record: controls and fields are paired by index, so lstFields needs at
                    ' least as many entries as lstCtls. Only plain TextBox controls are locked;
                    ' other types just take the text and colour.
                    If IsNew = True Then
                        For i = 0 To lstCtls.Count - 1
                            lstCtls(i).Text = lstFields(i)
                            tooltip.SetToolTip(lstCtls(i), "")
                            lstCtls(i).BackColor = CH_Color
                            If lstCtls(i).GetType.ToString = "System.Windows.Forms.TextBox" Then
                                CType(lstCtls(i), TextBox).ReadOnly = True
                            End If
                        Next
                    Else
                        ' Existing record with a difference: every control in the block is flagged
                        ' and shows the whole downloaded block as its tooltip, not just its own
                        ' line.
                        For Each c In lstCtls
                            c.BackColor = Color.LightSteelBlue
                            tooltip.SetToolTip(c, CHField)
                        Next
                    End If
                End If
            End If

        End Function


        ''' <summary>
        ''' Matches a set of controls against a set of downloaded fields without a fixed pairing.
        ''' Each control tries every field that is not "null field", and a matched field is recorded
        ''' by its position name ("Field0", "Field1", ...) so that it cannot satisfy a second
        ''' control. ValueCell_In chooses the single field whose value is shown in the tooltip or
        ''' written into the control.
        ''' </summary>
        Public Shared Sub Set_CHView(ControlsIn As Dictionary(Of Object, String), TooltipIn As Object, FieldsIn As Dictionary(Of String, String),
                                     Optional Cancelled_In As Boolean = False, Optional IsNew_In As Boolean = False, Optional ValueCell_In As Integer = 0,
                                     Optional Cosec_OfficerList_In As List(Of AR_Officer) = Nothing)

            Dim Own_Format As New Janus.Windows.GridEX.GridEXFormatStyle
            Dim CH_Format As New Janus.Windows.GridEX.GridEXFormatStyle
            Dim bg_Format As New Janus.Windows.GridEX.GridEXFormatStyle
            Dim rd_Format As New Janus.Windows.GridEX.GridEXFormatStyle

            Own_Format.BackColor = Own_Color
            CH_Format.BackColor = CH_Color
            bg_Format.BackColor = bg_Color
            rd_Format.BackColor = org_Color


            Dim bChange_This As Boolean = False
            Dim sFieldIn As String
            ' ctooltip starts as a ToolTip created inside this call; only the difference branch
            ' below swaps it for TooltipIn.
            Dim ctooltip As New ToolTip


            Dim count As Integer = 0
            Dim myvalue As String
            Dim lstOutFieldControls As New List(Of String)

            Dim thisControl As Object
            Dim ControlType As String
            count = 0
            For Each C In ControlsIn.Keys
                ' Dictionary keys and values enumerate in matching order, so count pairs each
                ' control with its own value.
                myvalue = ControlsIn.Values().ElementAtOrDefault(count)
                Dim myLoop As Integer = count 'LOOP COUNTER FOR LOOKING AT CONTROLS, THIS MUST BE THE NUMBER OF THE ARRAY ELEMENT
                bChange_This = False
                thisControl = C
                ControlType = thisControl.GetType.ToString
                If ControlType = "System.Windows.Forms.TextBox" Then
                    thisControl = DirectCast(C, TextBox)
                Else
                    thisControl = C
                End If

                Try
                    Dim fieldcount As Integer = 0
                    ' fieldcount tracks the position of the field so that
                    ' FieldsIn.Keys(fieldcount) and the "FieldN" name refer to the same entry.
                    For Each FieldIn In FieldsIn.Values
                        Dim sFieldName As String = "Field" & fieldcount.ToString
                        ' A field whose text is "null field" (any case) is never offered for
                        ' matching.
                        If LCase(FieldIn) <> "null field" Then
                            Select Case ControlType
                                Case "System.Windows.Forms.TextBox"

                                    ' Text boxes never claim the field keyed "country"; that field
                                    ' is left for the combo branch.
                                    If FieldsIn.Keys(fieldcount) = "country" Then
                                        Exit Select
                                    End If
                                    If lstOutFieldControls.Contains(sFieldName) Then
                                        Exit Select
                                    End If
                                    ' Trimmed, case-insensitive equality claims the field for this
                                    ' text box and stops the search for this field.
                                    If Trim(UCase(CType(thisControl, TextBox).Text)) = Trim(UCase(FieldIn)) Then
                                        bChange_This = True
                                        lstOutFieldControls.Add(sFieldName)
                                        Exit Select
                                    End If
                                Case "Janus.Windows.GridEX.EditControls.MultiColumnCombo"
                                    Dim ccolumncombo As Janus.Windows.GridEX.EditControls.MultiColumnCombo = CType(thisControl, Janus.Windows.GridEX.EditControls.MultiColumnCombo)
                                    ' A combo showing "undefined" or nothing matches only a blank
                                    ' or "undefined" country field. Otherwise its Text must equal
                                    ' a field exactly, with case counting.
                                    If LCase(ccolumncombo.Text) = "undefined" Or ccolumncombo.Text = "" Then
                                        If FieldsIn.Keys(fieldcount) = "country" Then
                                            If FieldIn = "" Or FieldIn = "undefined" Then
                                                bChange_This = True
                                                lstOutFieldControls.Add(sFieldName)
                                                Exit Select
                                            End If
                                        End If
                                    Else
                                        If CType(thisControl, Janus.Windows.GridEX.EditControls.MultiColumnCombo).Text = FieldIn Then
                                            bChange_This = True
                                            lstOutFieldControls.Add(sFieldName)
                                            Exit Select
                                        End If
                                    End If
                                ' Other control types never match, so unless the call is a cancel,
                                ' a new record or a null field, they end up in the difference
                                ' branch.
                                Case Else

                            End Select

                        End If
                        fieldcount += 1
                    Next
                Catch ex As Exception
                    ' An exception during matching is shown, but the control still goes through
                    ' the colouring below with whatever bChange_This was reached.
                    MsgBox(ex.ToString)
                End Try


                ' These BackColor and READONLY calls are late-bound on an Object, so every control
                ' type passed in must expose both members at run time.
                If Cancelled_In = True Then
                    thisControl.BackColor = org_Color
                    thisControl.READONLY = False
                    ctooltip.SetToolTip(CType(thisControl, Control), "")
                ElseIf LCase(FieldsIn.Values().ElementAtOrDefault(ValueCell_In)) = "null field" Then
                    thisControl.BackColor = Color.White
                    thisControl.READONLY = False
                ElseIf IsNew_In = True Then
                    ctooltip.SetToolTip(CType(thisControl, Control), "")
                    ' New record: every control takes the same field, the one at ValueCell_In, not
                    ' the field it matched.
                    thisControl.Text = FieldsIn.Values().ElementAtOrDefault(ValueCell_In)
                    thisControl.BackColor = CH_Color
                    thisControl.READONLY = True
                Else
                    If bChange_This = True Then
                        thisControl.BackColor = Color.White
                        thisControl.READONLY = False
                        ctooltip.SetToolTip(CType(thisControl, Control), "")
                    Else
                        ' Difference: the tooltip shows the field at ValueCell_In, which is the
                        ' same value for every control in the call.
                        ctooltip = DirectCast(TooltipIn, ToolTip)
                        ctooltip.SetToolTip(CType(thisControl, Control), FieldsIn.Values().ElementAtOrDefault(ValueCell_In))
                        thisControl.BackColor = Color.LightSteelBlue
                        thisControl.READONLY = False
                    End If
                End If
                count += 1
            Next


        End Sub

        ''' <summary>
        ''' Works out the style for one officer grid row and returns it without applying it. Name
        ''' and date of birth come from dtOfficerRow, while corporate status, corporate name and
        ''' officer type come from the grid row. ErrorCount_InOut is not reset here and is passed
        ''' straight to the lookup, so the caller decides its starting value.
        ''' </summary>
        Public Shared Function SetCHViewRow(dtOfficerRow As DataRow, dRow As Janus.Windows.GridEX.GridEXRow, TooltipIn As Object, Cancelled_In As Boolean, Cosec_OfficerList_In As List(Of AR_Officer), ByRef ErrorCount_InOut As Integer, Optional IsNew_In As Boolean = False) As Janus.Windows.GridEX.GridEXFormatStyle

            Dim sFname As String = ""
            Dim sOForename As String = ""
            Dim sTitle As String = ""
            Dim sDOB As String = ""
            Dim bIsCorp As Boolean = False

            Dim mydoc As New AR_LoadData
            Dim Own_Format As New Janus.Windows.GridEX.GridEXFormatStyle
            Dim CH_Format As New Janus.Windows.GridEX.GridEXFormatStyle
            Dim bg_Format As New Janus.Windows.GridEX.GridEXFormatStyle
            Dim red_Format As New Janus.Windows.GridEX.GridEXFormatStyle
            Dim myArray As System.Collections.Generic.List(Of AR_Officer) = DirectCast(TooltipIn, System.Collections.Generic.List(Of AR_Officer))

            Own_Format.BackColor = Own_Color
            CH_Format.BackColor = CH_Color
            bg_Format.BackColor = bg_Color
            ' Pure red marks a row for which no downloaded officer was found.
            red_Format.BackColor = Color.Red

            bIsCorp = CBool(dRow.Cells("IsCorporation").Value)

            If bIsCorp = True Then
                ' The surname key goes in the first lookup argument even though the variable is
                ' called sFname.
                sFname = CStr(dRow.Cells("Name").Value)
                sTitle = GetCoTypeDesc(dRow.Cells("OfficerTypeID").Value.ToString, bIsCorp)
                sDOB = ""
                sOForename = ""
            Else
                sFname = CStr(dtOfficerRow("Surname"))
                ' Any failure reading Forename, such as a DBNull that CStr cannot convert, leaves
                ' the forename key empty.
                Try
                    sOForename = CStr(dtOfficerRow("Forename"))
                Catch ex As Exception
                    sOForename = ""
                End Try

                sTitle = GetCoTypeDesc(dRow.Cells("OfficerTypeID").Value.ToString, bIsCorp)

                If IsDBNull(dtOfficerRow("DateofBirth")) Then
                    sDOB = ""
                Else
                    Dim chDOB As Date = dtOfficerRow("DateofBirth")
                    sDOB = chDOB.ToShortDateString
                End If

            End If

            ' An unmatched row returns red even on cancel. A matched row is plain on cancel or
            ' with exactly zero errors; any other count, negative ones included, gives Own_Format.
            If String.IsNullOrEmpty(mydoc.Return_SingleOfficerByKeysWithErrors(sFname, sOForename, sTitle, sDOB, myArray, Cosec_OfficerList_In, ErrorCount_InOut).OfficerName) = False Then
                If Cancelled_In = True Then
                    Return bg_Format
                Else
                    If ErrorCount_InOut = 0 Then
                        Return bg_Format
                    Else
                        Return Own_Format
                    End If
                End If
            Else
                Return red_Format
            End If
        End Function
        ''' <summary>
        ''' Variant of SetCHViewRow that retries corporate officers by registered number and does
        ''' not flag unmatched officers whose resignation date has already passed.
        ''' </summary>
        Public Shared Function SetCHViewRow2(dtOfficerRow As DataRow, dRow As Janus.Windows.GridEX.GridEXRow, TooltipIn As Object, Cancelled_In As Boolean, Cosec_OfficerList_In As List(Of AR_Officer), ByRef ErrorCount_InOut As Integer, Optional IsNew_In As Boolean = False) As Janus.Windows.GridEX.GridEXFormatStyle
            'ADDED THIS VARIATION ONE ON 12TH OCT 2016 (IT OVER-WRITES THE ORIGINAL STANDARD CASH DOWNLOADS STILL STANDS THOUGH)
            Dim sForename As String = String.Empty
            Dim sOForename As String = String.Empty
            Dim sTitle As String = String.Empty
            Dim sDOB As String = String.Empty
            Dim bIsCorp As Boolean = False

            Dim chOffice As AR_Officer
            Dim mydoc As New AR_LoadData
            Dim Own_Format As New Janus.Windows.GridEX.GridEXFormatStyle
            Dim CH_Format As New Janus.Windows.GridEX.GridEXFormatStyle
            Dim bg_Format As New Janus.Windows.GridEX.GridEXFormatStyle
            Dim myArray As System.Collections.Generic.List(Of AR_Officer) = DirectCast(TooltipIn, System.Collections.Generic.List(Of AR_Officer))
            Dim red_Format As New Janus.Windows.GridEX.GridEXFormatStyle
            Own_Format.BackColor = Own_Color
            CH_Format.BackColor = CH_Color
            bg_Format.BackColor = bg_Color
            red_Format.BackColor = Color.Red

            bIsCorp = CBool(dRow.Cells("IsCorporation").Value)

            If bIsCorp = True Then
                sForename = CStr(dRow.Cells("Name").Value)
                sTitle = GetCoTypeDesc(dRow.Cells("OfficerTypeID").Value.ToString, bIsCorp)
                sDOB = ""
                sOForename = ""
            Else
                sForename = CStr(dtOfficerRow("Surname"))
                Try
                    sOForename = CStr(dtOfficerRow("Forename"))
                Catch ex As Exception
                    sOForename = ""
                End Try

                sTitle = GetCoTypeDesc(dRow.Cells("OfficerTypeID").Value.ToString, bIsCorp)

                If IsDBNull(dtOfficerRow("DateofBirth")) Then
                    sDOB = ""
                Else
                    Dim chDOB As Date = dtOfficerRow("DateofBirth")
                    sDOB = chDOB.ToShortDateString
                End If

            End If
            mydoc.PMDebug = PMDebugVersion
            ' The matched officer is kept so that the corporate retry below can check it before
            ' the result is read.
            chOffice = mydoc.Return_SingleOfficerByKeysWithErrors(sForename, sOForename, sTitle, sDOB, myArray, Cosec_OfficerList_In, ErrorCount_InOut)
            'ADDED TO AVOID DEALING WITH THOSE SMALL LTD COS THAT HAVE BEEN FILED UNDER THE CORPORATION PSC DETAILS TO BE A CH DOWNLOAD OF 'PSC FILE' CUSTOMER TYPES 
            If bIsCorp Then
                If chOffice Is Nothing OrElse chOffice.Officer_CVOfficerID = 0 Then
                    sForename = CStr(dtOfficerRow("RegisteredNo"))
                    chOffice = mydoc.Return_SingleOfficerByKeysWithErrors(sForename, sOForename, sTitle, sDOB, myArray, Cosec_OfficerList_In, ErrorCount_InOut)
                End If
            End If


            If String.IsNullOrEmpty(chOffice.OfficerName) = False Then
                If Cancelled_In = True Then
                    Return bg_Format
                Else
                    If ErrorCount_InOut = 0 Then
                        Return bg_Format
                    Else
                        Return Own_Format
                    End If
                End If
            Else


                '5806
                Dim DataControl = dRow.DataRow
                Dim RemoveChange As Boolean = False
                If DataControl.item("dateresigned") IsNot Nothing Then
                    If Not IsDBNull(DataControl.item("dateresigned")) Then
                        If DataControl.item("dateresigned") <= Now.Date Then
                            RemoveChange = True
                        End If
                    End If
                End If

                If RemoveChange = True Then
                    Return bg_Format
                Else
                    Return red_Format
                End If
                'return the background through without setting as a new change.
            End If

        End Function
        ''' <summary>
        ''' Grid pass that also gathers per-row breakdowns. Each row gets its own breakdown object,
        ''' which the lookup fills, and breakdowns with at least one change are both pushed to
        ''' oCHDwn and added to the returned list. Rows are coloured as in the GridEX branch of
        ''' Set_CHView, but no change flag is returned.
        ''' </summary>
        Public Shared Function Set_CHViewGrid_And_GetBreakdown(grd As Janus.Windows.GridEX.GridEX, TooltipIn As Object, FieldIn As String, oCHDwn As CHDownload,
                                                               Optional Cancelled_In As Boolean = False, Optional IsNew_In As Boolean = False,
                                                               Optional ValueCell_In As Integer = 0, Optional Cosec_OfficerList_In As List(Of AR_Officer) = Nothing) As List(Of CHDownloadBreakdown)

            Dim Own_Format As New Janus.Windows.GridEX.GridEXFormatStyle
            Dim CH_Format As New Janus.Windows.GridEX.GridEXFormatStyle
            Dim bg_Format As New Janus.Windows.GridEX.GridEXFormatStyle

            Own_Format.BackColor = Own_Color
            CH_Format.BackColor = CH_Color
            bg_Format.BackColor = bg_Color


            FieldIn = ReplaceXMLEntities(FieldIn)

            Dim cRow As Janus.Windows.GridEX.GridEXRow
            Dim mydoc As New AR_LoadData

            Dim cGrid As Janus.Windows.GridEX.GridEX = grd
            cGrid.BackColor = bg_Color
            Dim myArray As System.Collections.Generic.List(Of AR_Officer)

            myArray = DirectCast(TooltipIn, System.Collections.Generic.List(Of AR_Officer))

            Dim changes As New List(Of DownloadDifference)
            Dim brks As New List(Of CHDownloadBreakdown)


            For Each cRow In cGrid.GetRows
                Dim sFname As String = String.Empty
                Dim sOForename As String = String.Empty
                Dim sSname As String = String.Empty
                Dim sTitle As String = String.Empty
                Dim sDOB As String = String.Empty
                Dim bIsCorp As Boolean = False
                Dim chOffice As AR_Officer = New AR_Officer
                ' A new breakdown per row keeps one row's changes from mixing with another's.
                Dim chBreakdown As New CH_OfficerDownload_Breakdown
                Dim oCVOfficersBLL As New CVOfficersBLL

                Dim UI_RowIndex As Integer = cRow.RowIndex
                ' Position (the row's place in the displayed grid) is what gets passed to the
                ' lookup and stored on the breakdown.
                Dim UI_Position As Integer = cRow.Position

                bIsCorp = CBool(cRow.Cells("IsCorporation").Value)

                If bIsCorp = True Then
                    sSname = CStr(cRow.Cells("Name").Value)
                    sTitle = GetCoTypeDesc(cRow.Cells("OfficerTypeID").Value.ToString, bIsCorp)
                    sDOB = ""
                    sOForename = ""
                    ' For a corporate officer, sFname holds the registered number fetched by
                    ' CVOfficerID, for the exact-number retry below, while the name goes into the
                    ' surname key.
                    sFname = oCVOfficersBLL.Get_RegisteredNumber(CLng(cRow.Cells("CVOfficerID").Value))
                Else

                    Dim myN As String
                    myN = cRow.Cells("name").Value
                    Dim nameArray() As String
                    ' Same title-stripping split as Set_CHView. For individuals, though, the
                    ' lookup receives sOForename, which is filled only from the client-store row;
                    ' when no row is found it stays empty, and only the parsed surname, title and
                    ' grid date of birth are passed.
                    nameArray = SplitName(myN)
                    Dim myF As String = ""
                    Dim mySname As String = ""

                    For Count As Integer = 0 To nameArray.Length - 1
                        If Count = 0 Then
                            If nameArray(Count) = "Mr" Or nameArray(Count) = "Mrs" Or nameArray(Count) = "Miss" Or nameArray(Count) = "Lord" Or nameArray(Count) = "Ms" Or nameArray(Count) = "Dr" Or nameArray(Count) = "Sir" Then
                            Else
                                myF = nameArray(Count)
                            End If
                        ElseIf Count = nameArray.Length - 1 Then
                            mySname = nameArray(Count)
                        Else
                            If myF.Length = 0 Then
                                myF = nameArray(Count)
                            Else
                                myF = myF & " " & nameArray(Count)
                            End If
                        End If
                    Next
                    sSname = mySname
                    sFname = myF
                    sTitle = GetCoTypeDesc(cRow.Cells("OfficerTypeID").Value.ToString, bIsCorp)

                    Dim rdr As DataTable
                    Dim OfficerCsBLL As New ClientStoreBLL
                    ' The client store's record for OfficerRefNo, when present, replaces the
                    ' surname and supplies the forename and date of birth.
                    rdr = OfficerCsBLL.GetOfficerName(CLng(cRow.Cells("OfficerRefNo").Value))
                    If rdr IsNot Nothing Then
                        If rdr.Rows.Count > 0 Then
                            sSname = NzString(rdr(0)("surname"), "")
                            sOForename = NzString(rdr(0)("forename"), "")
                            ' Here the date of birth is taken as text through NzString, not
                            ' reformatted with ToShortDateString as on the grid fallback path.
                            sDOB = NzString(rdr(0)("dateofbirth"), "")
                        Else
                            sDOB = GetDOBFromGrid(cRow)
                        End If
                    Else
                        sDOB = GetDOBFromGrid(cRow)
                    End If

                End If


                Dim ErrorCount As Integer = 0
                mydoc.PMDebug = PMDebugVersion
                ' The lookup fills chBreakdown with the field differences for this row and
                ' receives the grid position for reference.
                chOffice = mydoc.Return_SingleOfficerByKeysWithErrors_AndReturnBreakdown(sSname, sOForename, sTitle, sDOB, myArray, Cosec_OfficerList_In, ErrorCount, chBreakdown, UI_Position)


                'IF THIS OFFICER IS A COMPANY THEN ATTEMPT TO LOOK IT UP WITH EXACT MATCH ON CH NUMBER


                If bIsCorp Then
                    ' The retry by registered number runs only for corporate officers with a
                    ' non-empty number and when the first lookup found nothing or an officer with
                    ' ID 0.
                    If Not sFname = "" Then
                        If chOffice Is Nothing OrElse chOffice.Officer_CVOfficerID = 0 Then
                            chOffice = mydoc.Return_SingleOfficerByKeysWithErrors_AndReturnBreakdown(sFname, sOForename, sTitle, sDOB, myArray, Cosec_OfficerList_In, ErrorCount, chBreakdown, UI_Position)
                        End If
                    End If
                End If
                ' The breakdown is tied to the officer that was found and to the row's Position,
                ' so later handling can reach both the officer and the grid row.
                chBreakdown.AssociatedObject = chOffice
                chBreakdown.SetGridRowIndex(cRow.Position)


                'IF THE BREAKDOWN HAS A CHANGE
                If chBreakdown.DownloadChanges IsNot Nothing AndAlso chBreakdown.DownloadChanges.Count > 0 Then
                    'THEN PUSH THE BREAKDOWN TO THE DOWNLOADVIEW OBJECT FOR TRACKING.
                    oCHDwn.AddDownloadBreakdown(chBreakdown)
                    'OR LIST BELOW
                    brks.Add(chBreakdown)
                    'PS. THESE ARE THE EXACT SAME OBJECTS SO IF CHANGES ARE UPDATED EXTERNALLY THEN THIS SHOULD ALSO UPDATE
                End If

                ' The colouring follows Set_CHView: plain on cancel or with no errors, Own_Format
                ' when errors were counted. Unmatched rows are only reset on cancel.
                If String.IsNullOrEmpty(chOffice.OfficerName) = False Then
                    If Cancelled_In = True Then
                        cRow.RowStyle = bg_Format

                    Else
                        If ErrorCount <= 0 Then
                            cRow.RowStyle = bg_Format
                        Else
                            cRow.RowStyle = Own_Format
                        End If
                    End If

                Else
                    If Cancelled_In = True Then
                        cRow.RowStyle = bg_Format
                        cRow.Cells("OUTSTATUS").ImageIndex = -1
                    End If
                End If

            Next


            ' The list holds the same breakdown objects given to oCHDwn, so edits made through
            ' either one are seen by the other.
            Return brks

        End Function
        ''' <summary>
        ''' Needs a table with at least one row; it formats the first row's DateofBirth as a
        ''' culture-dependent short date, or gives "" for DBNull.
        ''' </summary>
        Private Shared Function GetDOBFromClientstoreTbl(tbl As DataTable) As String
            Dim sDOB As String
            If IsDBNull(tbl.Rows(0)("DateofBirth")) Then
                sDOB = ""
            Else
                Dim chDOB As Date = tbl.Rows(0)("DateofBirth")
                sDOB = chDOB.ToShortDateString
            End If
            Return sDOB
        End Function
        ''' <summary>
        ''' Grid-side counterpart: the dob cell becomes a short date string, or "" when it is
        ''' DBNull.
        ''' </summary>
        Private Shared Function GetDOBFromGrid(dr As Janus.Windows.GridEX.GridEXRow) As String

            Dim sDOB As String
            If IsDBNull(dr.Cells("dob").Value) Then
                sDOB = ""
            Else
                Dim chDOB As Date = dr.Cells("dob").Value
                sDOB = chDOB.ToShortDateString
            End If

            Return sDOB
        End Function

        ''' <summary>
        ''' Same comparison as Set_CHView for a subset of control types, using local literal colours
        ''' for the flagged states. EditBox, NumericEditBox, UIComboBox and CheckBox are not listed
        ''' and reach the message in Case Else. The result is True only when an existing record
        ''' differs.
        ''' </summary>
        Public Shared Function Set_CHView_And_ShowDifference(ControlIn As Object, TooltipIn As Object, FieldIn As String, Optional Cancelled_In As Boolean = False,
                                                             Optional IsNew_In As Boolean = False, Optional ValueCell_In As Integer = 0,
                                                             Optional Cosec_OfficerList_In As List(Of AR_Officer) = Nothing) As Boolean


            Dim Own_Format As New Janus.Windows.GridEX.GridEXFormatStyle
            Dim CH_Format As New Janus.Windows.GridEX.GridEXFormatStyle
            Dim bg_Format As New Janus.Windows.GridEX.GridEXFormatStyle


            Dim bChange_This As Boolean = False


            Own_Format.BackColor = Color.LightSteelBlue
            CH_Format.BackColor = Color.Khaki
            bg_Format.BackColor = Color.White


            Set_CHView_And_ShowDifference = False 'True = THERE WAS A CHANGE

            Dim Control_Instance As Control = DirectCast(ControlIn, Control)
            FieldIn = ReplaceXMLEntities(FieldIn)

            Select Case Control_Instance.GetType().ToString
                Case "System.Windows.Forms.TextBox"
                    Dim ctooltip As ToolTip = DirectCast(TooltipIn, ToolTip)
                    Dim ctext As TextBox = DirectCast(ControlIn, TextBox)
                    ctext.ReadOnly = False

                    If String.IsNullOrEmpty(FieldIn) And String.IsNullOrEmpty(ctext.Text) Then
                        Exit Function
                    End If

                    Dim sTextBoxVal As String = ctext.Text
                    Dim sTextBoxUcase As String = sTextBoxVal.ToUpper.Trim
                    Dim sFieldVal As String
                    If String.IsNullOrEmpty(FieldIn) Then
                        sFieldVal = ""
                    Else
                        sFieldVal = FieldIn
                    End If

                    Dim sFieldValUcase As String


                    sFieldValUcase = sFieldVal.ToUpper.Trim
                    If Cancelled_In = True Then
                        If ctext.Tag = "c" Then
                            ctext.BackColor = org_Color
                        Else
                            ctext.BackColor = bg_Color
                        End If
                        Exit Function
                    End If

                    If sTextBoxUcase = sFieldValUcase Then
                        ctext.BackColor = Color.White
                    Else
                        If IsNew_In = True Then
                            ctooltip.SetToolTip(ctext, "")
                            ctext.Text = FieldIn
                            ctext.BackColor = CH_Format.BackColor
                            ctext.ReadOnly = True
                        Else
                            ctooltip.SetToolTip(ctext, FieldIn)
                            ctext.BackColor = Own_Format.BackColor
                            Set_CHView_And_ShowDifference = True
                        End If
                    End If
                ' Unlike Set_CHView, this masked-box branch does not reset ForeColor; the rest of
                ' its logic is the same.
                Case "System.Windows.Forms.MaskedTextBox"
                    Dim ctooltip As ToolTip = DirectCast(TooltipIn, ToolTip)
                    Dim cMTBox As MaskedTextBox = DirectCast(ControlIn, MaskedTextBox)
                    cMTBox.ReadOnly = False


                    Dim sMaskedText As String = cMTBox.Text.Replace("/", "").Trim
                    If String.IsNullOrEmpty(FieldIn) And String.IsNullOrEmpty(sMaskedText) Then
                        Exit Function
                    End If


                    If Cancelled_In = True Then
                        If cMTBox.Tag = "c" Then
                            cMTBox.BackColor = org_Color
                        Else
                            cMTBox.BackColor = bg_Color
                        End If
                        Exit Function
                    End If

                    If cMTBox.Text = FieldIn Then
                        cMTBox.BackColor = Color.White
                    Else
                        If cMTBox.Text = "" And FieldIn = "None" Then
                            cMTBox.BackColor = Color.White
                        Else
                            If IsNew_In = True Then
                                ctooltip.SetToolTip(cMTBox, "")
                                cMTBox.Text = FieldIn
                                cMTBox.BackColor = CH_Format.BackColor
                                cMTBox.ReadOnly = True
                            Else
                                ctooltip.SetToolTip(cMTBox, FieldIn)
                                cMTBox.BackColor = Own_Format.BackColor
                                Set_CHView_And_ShowDifference = True
                            End If
                        End If

                    End If
                ' The calendar branch here compares Text exactly, without parsing dates, so the
                ' same day written in a different format counts as a difference.
                Case "Janus.Windows.CalendarCombo.CalendarCombo"
                    Dim ctooltip As ToolTip = DirectCast(TooltipIn, ToolTip)
                    Dim cCalendarCombo As Janus.Windows.CalendarCombo.CalendarCombo = DirectCast(ControlIn, Janus.Windows.CalendarCombo.CalendarCombo)
                    cCalendarCombo.ReadOnly = False

                    If String.IsNullOrEmpty(FieldIn) And cCalendarCombo.IsNullDate Then
                        Exit Function
                    End If

                    If Cancelled_In = True Then
                        cCalendarCombo.BackColor = bg_Color
                        Exit Function
                    End If

                    ' A new record always has its text replaced and is locked only when the text
                    ' differs; when it matches, it is just painted White.
                    If cCalendarCombo.Text = FieldIn Then
                        cCalendarCombo.BackColor = Color.White
                    Else
                        If IsNew_In = True Then
                            ctooltip.SetToolTip(cCalendarCombo, "")
                            cCalendarCombo.Text = FieldIn
                            cCalendarCombo.BackColor = CH_Format.BackColor
                            cCalendarCombo.ReadOnly = True
                        Else
                            ctooltip.SetToolTip(cCalendarCombo, FieldIn)
                            cCalendarCombo.BackColor = Own_Format.BackColor
                            Set_CHView_And_ShowDifference = True
                        End If
                    End If
                ' Same combo logic as Set_CHView, minus the ForeColor reset: a match or an "UNDEF"
                ' combo against a blank download is plain, a new record selects the matching
                ' drop-down row, and an existing record is flagged.
                Case "Janus.Windows.GridEX.EditControls.MultiColumnCombo"
                    Dim ctooltip As ToolTip = DirectCast(TooltipIn, ToolTip)
                    Dim ccolumncombo As Janus.Windows.GridEX.EditControls.MultiColumnCombo = DirectCast(ControlIn, Janus.Windows.GridEX.EditControls.MultiColumnCombo)
                    Dim cGrid As Janus.Windows.GridEX.GridEXRow
                    Dim sValue As String


                    If ccolumncombo.Value IsNot Nothing Then
                        sValue = ccolumncombo.Value
                    Else
                        sValue = String.Empty
                    End If

                    If Cancelled_In = True Then
                        If ccolumncombo.Tag = "c" Then
                            ccolumncombo.BackColor = org_Color
                        Else
                            ccolumncombo.BackColor = bg_Color
                        End If
                        ctooltip.SetToolTip(ccolumncombo, "")
                        ccolumncombo.DropDownList.BackColor = bg_Format.BackColor
                        For r As Integer = 0 To ccolumncombo.DropDownList.RowCount - 1
                            cGrid = ccolumncombo.DropDownList.GetRow(r)
                            cGrid.RowStyle = bg_Format
                        Next
                        Exit Function
                    End If

                    If Trim(UCase(sValue)) = Trim(UCase(FieldIn)) Then
                        ctooltip.SetToolTip(ccolumncombo, "")
                        ccolumncombo.BackColor = bg_Color

                        ccolumncombo.DropDownList.BackColor = bg_Format.BackColor
                        For r As Integer = 0 To ccolumncombo.DropDownList.RowCount - 1
                            cGrid = ccolumncombo.DropDownList.GetRow(r)
                            cGrid.RowStyle = bg_Format
                        Next
                    Else
                        If Trim(UCase(sValue)) = "UNDEF" And FieldIn = "" Then
                            ctooltip.SetToolTip(ccolumncombo, "")
                            ccolumncombo.BackColor = bg_Color
                            ccolumncombo.DropDownList.BackColor = bg_Format.BackColor
                            For r As Integer = 0 To ccolumncombo.DropDownList.RowCount - 1
                                cGrid = ccolumncombo.DropDownList.GetRow(r)
                                cGrid.RowStyle = bg_Format
                            Next
                        Else
                            If IsNew_In = True Then
                                ctooltip.SetToolTip(ccolumncombo, FieldIn)
                                For r As Integer = 0 To ccolumncombo.DropDownList.RowCount - 1
                                    cGrid = ccolumncombo.DropDownList.GetRow(r)
                                    Dim cGridfield As String = cGrid.Cells(ValueCell_In).Value.ToString
                                    If Trim(LCase(cGridfield)) = Trim(LCase(FieldIn)) Then
                                        cGrid.RowStyle = CH_Format
                                        ccolumncombo.Value = cGridfield
                                    End If
                                Next
                            Else
                                ctooltip.SetToolTip(ccolumncombo, FieldIn)
                                If (sValue.ToUpper.Trim = FieldIn.ToUpper.Trim) Then
                                    ccolumncombo.BackColor = bg_Color
                                Else
                                    ccolumncombo.BackColor = Own_Format.BackColor
                                    Set_CHView_And_ShowDifference = True
                                End If
                                Dim fieldvalue As String
                                For r As Integer = 0 To ccolumncombo.DropDownList.RowCount - 1
                                    cGrid = ccolumncombo.DropDownList.GetRow(r)
                                    fieldvalue = cGrid.Cells(ValueCell_In).Value.ToString
                                    cGrid.RowStyle = bg_Format
                                Next

                            End If
                        End If
                    End If

                ' Same officer-row matching as the GridEX branch of Set_CHView, setting the result
                ' to True when a matched row reports errors.
                Case "Janus.Windows.GridEX.GridEX"

                    Dim mydoc As New AR_LoadData
                    Dim cGrid As Janus.Windows.GridEX.GridEX = DirectCast(ControlIn, Janus.Windows.GridEX.GridEX)
                    cGrid.BackColor = bg_Color
                    Dim myArray As System.Collections.Generic.List(Of AR_Officer)
                    myArray = DirectCast(TooltipIn, System.Collections.Generic.List(Of AR_Officer))
                    'FOR THE OFFICERS
                    Dim cRow As Janus.Windows.GridEX.GridEXRow
                    For Each cRow In cGrid.GetRows
                        Dim sTitle As String = ""
                        Dim sFname As String = ""
                        Dim sSname As String = ""
                        Dim sDOB As String = ""
                        Dim bIsCorp As Boolean = False
                        Dim chOffice As AR_Officer = New AR_Officer

                        bIsCorp = CBool(cRow.Cells("IsCorporation").Value)

                        If bIsCorp = True Then
                            sSname = CStr(cRow.Cells("Name").Value)
                            sTitle = GetCoTypeDesc(cRow.Cells("OfficerTypeID").Value.ToString, bIsCorp)
                            sDOB = ""
                            sFname = ""
                        Else

                            Dim myN As String
                            myN = cRow.Cells("name").Value
                            Dim nameArray() As String
                            nameArray = SplitName(myN)
                            Dim myF As String = ""
                            Dim mySname As String = ""

                            For Count As Integer = 0 To nameArray.Length - 1
                                If Count = 0 Then
                                    If nameArray(Count) = "Mr" Or nameArray(Count) = "Mrs" Or nameArray(Count) = "Miss" Or nameArray(Count) = "Lord" Or nameArray(Count) = "Ms" Or nameArray(Count) = "Dr" Or nameArray(Count) = "Sir" Then
                                    Else
                                        myF = nameArray(Count)
                                    End If
                                ElseIf Count = nameArray.Length - 1 Then
                                    mySname = nameArray(Count)
                                Else
                                    If myF.Length = 0 Then
                                        myF = nameArray(Count)
                                    Else
                                        myF = myF & " " & nameArray(Count)
                                    End If
                                End If
                            Next
                            sSname = mySname
                            sFname = myF
                            sTitle = GetCoTypeDesc(cRow.Cells("OfficerTypeID").Value.ToString, bIsCorp)

                            If IsDBNull(cRow.Cells("dob").Value) Then
                                sDOB = ""
                            Else
                                Dim chDOB As Date = cRow.Cells("dob").Value
                                sDOB = chDOB.ToShortDateString
                            End If

                        End If


                        Dim ErrorCount As Integer = 0

                        mydoc.PMDebug = PMDebugVersion
                        If String.IsNullOrEmpty(mydoc.Return_SingleOfficerByKeysWithErrors(sSname, sFname, sTitle, sDOB, myArray, Cosec_OfficerList_In, ErrorCount).OfficerName) = False Then
                            If Cancelled_In = True Then
                                cRow.RowStyle = bg_Format
                            Else
                                If ErrorCount <= 0 Then
                                    cRow.RowStyle = bg_Format
                                Else
                                    cRow.RowStyle = Own_Format
                                    Set_CHView_And_ShowDifference = True
                                End If
                            End If
                        Else
                            If Cancelled_In = True Then
                                cRow.RowStyle = bg_Format
                                cRow.Cells("OUTSTATUS").ImageIndex = -1
                            End If
                        End If
                    Next
                Case Else
                    MsgBox("Unknown Control Type is " & Control_Instance.GetType.FullName.ToString)
            End Select

        End Function
        ''' <summary>
        ''' Builds name keys from one grid cell. A corporate name becomes only the surname key.
        ''' Otherwise the space-split tokens go: first to title, second to forename, last to
        ''' surname, with middle tokens dropped. "Mr John Paul Smith" gives Mr / John / Smith, while
        ''' "John Smith" gives title John, forename Smith and no surname, because index 1 is
        ''' assigned before the last-token test.
        ''' </summary>
        Public Shared Function GetPSCOfficerKeys(rw As Janus.Windows.GridEX.GridEXRow, colName As String, Optional bCorporate As Boolean = False) As PSCOfficerKey
            Dim sName As String = CStr(rw.Cells(colName).Value)
            Dim arrNames() As String
            Dim Key As PSCOfficerKey
            If bCorporate Then
                Key.TitleKey = ""
                Key.ForeNameKey = ""
                Key.SurnameKey = sName
            Else
                arrNames = Split(sName, " ")
                For i As Integer = 0 To arrNames.Count - 1
                    If i = 0 Then
                        Key.TitleKey = arrNames(i)
                    ElseIf i = 1 Then
                        Key.ForeNameKey = arrNames(i)
                    ElseIf i = arrNames.Count - 1 Then
                        Key.SurnameKey = arrNames(i)
                    End If
                Next
            End If
            Return Key
        End Function
        ''' <summary>
        ''' Matches one officer grid row against the downloaded PSC entries and the local PSC rows.
        ''' Matching sets MatchedPSC and MatchingGridRowIndex on the downloaded entries, and each
        ''' differing match appends a breakdown to lstPSCBrks. Rows with a non-zero logref only use
        ''' up the iNoStatements count.
        ''' </summary>
        Public Shared Function Set_CHView_Grd_PSCs(grdRow As Janus.Windows.GridEX.GridEXRow, lstDnlPSCs As List(Of DownloadedPSC),
                                                   lstCosecPSCs As List(Of PSCs.IGridPSCOrStatement),
                                                   ByRef lstPSCBrks As List(Of CH_PSCDownload_Breakdown), ByRef iNoStatements As Integer, ByRef iErrorCount As Integer,
                                                   bCancelled As Boolean, Optional isNew As Boolean = False)

            Dim own_Format As New Janus.Windows.GridEX.GridEXFormatStyle
            Dim CH_Format As New Janus.Windows.GridEX.GridEXFormatStyle
            Dim bg_Format As New Janus.Windows.GridEX.GridEXFormatStyle
            Dim red_Format As New Janus.Windows.GridEX.GridEXFormatStyle

            own_Format.BackColor = Color.LightSteelBlue
            CH_Format.BackColor = Color.Khaki
            bg_Format.BackColor = Color.White
            red_Format.BackColor = Color.MistyRose


            If Not bCancelled Then
                'PROCESS FOR ADDING PSCS FOR OFFICER
                If grdRow.Cells("logref").Value <> 0 Then
                    ' While statements remain, a row with a change-log reference is marked with
                    ' OutStatus image 17 and the count goes down by one; no PSC matching is done
                    ' for it.
                    If iNoStatements > 0 Then
                        grdRow.Cells("OutStatus").ImageIndex = 17
                        iNoStatements = iNoStatements - 1
                    End If
                Else
                    ' For a row with no change-log reference, the name keys are built from the
                    ' "name" cell, and the corporate form is used when isCorporation is set.
                    Dim Key As PSCOfficerKey
                    If CBool(grdRow.Cells("isCorporation").Value) Then
                        Key = GetPSCOfficerKeys(grdRow, "name", True)
                    Else
                        Key = GetPSCOfficerKeys(grdRow, "name", False)
                    End If

                    Dim bTitleMatched As Boolean = False
                    Dim bSurnameMatched As Boolean = False
                    Dim bForenamesMatched As Boolean = False
                    Dim bMatched As Boolean = False
                    Dim cPSC As PSCs.IGridPSCOrStatement
                    Dim olddetails As DownloadedPSC
                    Dim newdetails As PSCs.IGridPSCOrStatement

                    ' An empty download list leaves the row untouched, including the unmatched
                    ' marker.
                    If lstDnlPSCs.Count > 0 Then
                        For Each olddetails In lstDnlPSCs
                            If olddetails.MatchedChangeLog Then ' HAS COME IN FROM CHANGE LOG BUT CAN STILL BE UPDATED IN DOWNLOAD TO ADD MORE FIELDS EXCEPT ERROR ROWS

                                ' Change-log entries are matched by officer ID. The local PSC at
                                ' the same grid row index is compared through Equals, and a
                                ' difference paints the row with red_Format (MistyRose) and
                                ' records a breakdown that carries the entry's differences.
                                If grdRow.Cells("cvofficerid").Value = olddetails.MatchedOfficerIndex Then
                                    bMatched = True
                                    For Each CosecPSC As PSCs.IGridPSCOrStatement In lstCosecPSCs
                                        If grdRow.RowIndex = CosecPSC.RowIndex Then
                                            Dim chBrk As CH_PSCDownload_Breakdown
                                            bMatched = True
                                            olddetails.MatchedPSC = True
                                            olddetails.MatchingGridRowIndex = grdRow.RowIndex
                                            newdetails = CosecPSC
                                            If olddetails.Equals(newdetails) Then
                                                grdRow.RowStyle = bg_Format
                                            Else
                                                grdRow.RowStyle = red_Format
                                                chBrk = New CH_PSCDownload_Breakdown
                                                chBrk.Section = "Existing PSC"
                                                chBrk.PSCName = grdRow.Cells("NAME").Value
                                                chBrk.DownloadChanges = olddetails.DownloadDifferences
                                                chBrk.AssociatedObject = newdetails
                                                chBrk.PSCType = "PSCNotification"
                                                chBrk.Dirty = False
                                                lstPSCBrks.Add(chBrk)
                                            End If

                                        End If
                                    Next
                                End If
                            Else
                                ' Statement entries take part in no matching.
                                If olddetails.Type = "PSCLevelStatement" Then

                                ElseIf olddetails.IsCorporate Then
                                    'compare corp 
                                    Dim SurName As String
                                    SurName = olddetails.Surname
                                    ' A corporate entry matches when its surname equals the key
                                    ' surname, ignoring case.
                                    If SurName.ToUpper = Key.SurnameKey.ToUpper Then
                                        bSurnameMatched = True
                                    End If

                                    If bSurnameMatched Then
                                        For Each CosecPSC In lstCosecPSCs
                                            If grdRow.RowIndex = CosecPSC.RowIndex Then
                                                Dim chBrk As CH_PSCDownload_Breakdown
                                                bMatched = True
                                                olddetails.MatchedPSC = True
                                                olddetails.MatchingGridRowIndex = grdRow.RowIndex
                                                newdetails = CosecPSC
                                                If olddetails.Equals(newdetails) Then
                                                    grdRow.RowStyle = bg_Format
                                                Else
                                                    ' Differences found by name matching use own_Format,
                                                    ' while change-log differences use red_Format, so
                                                    ' the two sources can be told apart.
                                                    grdRow.RowStyle = own_Format
                                                    chBrk = New CH_PSCDownload_Breakdown
                                                    chBrk.Section = "Existing PSC"
                                                    chBrk.PSCName = grdRow.Cells("NAME").Value
                                                    chBrk.DownloadChanges = olddetails.DownloadDifferences
                                                    chBrk.AssociatedObject = newdetails
                                                    chBrk.PSCType = "PSCNotification"
                                                    chBrk.Dirty = False
                                                    lstPSCBrks.Add(chBrk)
                                                End If

                                            End If
                                        Next
                                    End If
                                Else
                                    'compare individual
                                    Dim SurName As String
                                    Dim ForeNames As String
                                    SurName = olddetails.Surname
                                    ' Only the first token of the downloaded forenames is
                                    ' compared.
                                    Dim arrNames() As String = Split(olddetails.ForenamesToString, " ")
                                    If arrNames.Length > 0 Then
                                        ForeNames = arrNames(0)
                                    Else
                                        ForeNames = olddetails.ForenamesToString
                                    End If
                                    ' Surname matches on equality or containment, ignoring case,
                                    ' so "Smith-Jones" matches the key "Smith". A missing key
                                    ' becomes "", and since every string contains "", any surname
                                    ' matches.
                                    If SurName.ToLower = If(Key.SurnameKey, "").ToLower OrElse SurName.ToLower.Contains(If(Key.SurnameKey, "").ToLower) Then
                                        bSurnameMatched = True
                                    End If
                                    ' The forename uses the same equal-or-contains rule against
                                    ' the key forename.
                                    If ForeNames.ToLower = Key.ForeNameKey.ToLower OrElse ForeNames.ToLower.Contains(Key.ForeNameKey.ToLower) Then
                                        bForenamesMatched = True
                                    End If
                                    If bSurnameMatched Then
                                        If bForenamesMatched Then
                                            For Each CosecPSC In lstCosecPSCs
                                                If grdRow.RowIndex = CosecPSC.RowIndex Then
                                                    Dim chBrk As CH_PSCDownload_Breakdown
                                                    bMatched = True
                                                    olddetails.MatchedPSC = True
                                                    olddetails.MatchingGridRowIndex = grdRow.RowIndex
                                                    newdetails = CosecPSC
                                                    ' A missing local PSC object is treated as having no
                                                    ' difference.
                                                    If newdetails Is Nothing OrElse olddetails.Equals(newdetails) Then
                                                        grdRow.RowStyle = bg_Format
                                                    Else
                                                        grdRow.RowStyle = own_Format
                                                        chBrk = New CH_PSCDownload_Breakdown
                                                        chBrk.Section = "Existing PSC"
                                                        chBrk.PSCName = grdRow.Cells("NAME").Value
                                                        chBrk.DownloadChanges = olddetails.DownloadDifferences
                                                        chBrk.AssociatedObject = newdetails
                                                        chBrk.PSCType = "PSCNotification"
                                                        chBrk.Dirty = False
                                                        lstPSCBrks.Add(chBrk)
                                                    End If

                                                End If
                                            Next
                                        End If
                                    End If
                                End If
                            End If

                        Next
                        ' When no downloaded entry matched this row, OutStatus gets image 17.
                        If Not bMatched Then
                            grdRow.Cells("OutStatus").ImageIndex = 17
                        End If

                    End If


                End If
            Else
                ' Cancel resets the row style and clears the OutStatus image.
                grdRow.RowStyle = bg_Format
                grdRow.Cells("OutStatus").ImageIndex = -1
            End If

        End Function

        ''' <summary>
        ''' Styles one officer row from a table of downloaded PSC rows and the breakdown list. The
        ''' row's CVOfficerID selects the download rows, and the first of them is matched by
        ''' OfficerKey against breakdowns whose AssociatedObject is a DataRow. Here CH_Format is
        ''' White and is the normal style. The caller's table is renamed "Download" as a side
        ''' effect.
        ''' </summary>
        Public Shared Sub Set_CHView_PSCs(grdRow As Janus.Windows.GridEX.GridEXRow, DownloadTable As DataTable, Differences As List(Of CH_PSCDownload_Breakdown), Cancelled As Boolean)

            Dim own_Format As New Janus.Windows.GridEX.GridEXFormatStyle
            Dim CH_Format As New Janus.Windows.GridEX.GridEXFormatStyle
            Dim bg_Format As New Janus.Windows.GridEX.GridEXFormatStyle
            Dim OfficerKey As Long = 0
            Dim dtView As New DataView
            Dim sfilter As String
            Dim oldRow As DataRow
            Dim newRow As DataRow
            Dim dtDiff As DataTable
            Dim hasDiff As Boolean = False
            Dim bChanges As Boolean = False
            own_Format.BackColor = Color.LightSteelBlue
            CH_Format.BackColor = Color.White
            bg_Format.BackColor = Color.MistyRose

            If Not Cancelled Then
                If DownloadTable IsNot Nothing Then
                    OfficerKey = CLng(grdRow.Cells("CVOfficerID").Value)
                    DownloadTable.TableName = "Download"
                    dtView.Table = DownloadTable
                    ' OfficerKey is a Long, so the filter needs no quoting; an ID of 42 gives
                    ' "OfficerKey = 42".
                    sfilter = String.Format("OfficerKey = {0}", OfficerKey)
                    dtView.RowFilter = sfilter
                    ' ToTable copies only the filtered rows, so dtDiff is separate from the source
                    ' table.
                    dtDiff = dtView.ToTable
                    If dtDiff IsNot Nothing AndAlso dtDiff.Rows.Count > 0 Then
                        oldRow = dtDiff.Rows(0) ' CH Info
                        hasDiff = False
                        bChanges = False
                        For Each item In Differences
                            If TypeOf item.AssociatedObject Is DataRow Then
                                newRow = DirectCast(item.AssociatedObject, DataRow)
                                ' NzLong turns nulls into 0, so a null key on both sides counts as
                                ' the same officer.
                                If NzLong(oldRow("OfficerKey"), 0) = NzLong(newRow("OfficerKey"), 0) Then
                                    If Not item.DownloadChanges Is Nothing AndAlso item.DownloadChanges.Count > 0 Then
                                        bChanges = True
                                    End If
                                    hasDiff = True
                                    ' The first breakdown with the same OfficerKey decides the
                                    ' result; a later duplicate is never looked at.
                                    Exit For
                                End If
                            End If
                        Next
                        ' A matched breakdown with changes gives LightSteelBlue and a matched one
                        ' without changes gives White, and both clear the image. No match, no
                        ' filtered rows or no table gives White with image 17.
                        If hasDiff Then
                            If bChanges Then
                                grdRow.RowStyle = own_Format
                                grdRow.Cells("OutStatus").ImageIndex = -1
                            Else
                                grdRow.RowStyle = CH_Format
                                grdRow.Cells("OutStatus").ImageIndex = -1
                            End If
                        Else
                            grdRow.RowStyle = CH_Format
                            grdRow.Cells("OutStatus").ImageIndex = 17
                        End If
                    Else
                        grdRow.RowStyle = CH_Format
                        grdRow.Cells("OutStatus").ImageIndex = 17
                    End If
                Else
                    grdRow.RowStyle = CH_Format
                    grdRow.Cells("OutStatus").ImageIndex = 17
                End If
            Else
                grdRow.RowStyle = CH_Format
                grdRow.Cells("OutStatus").ImageIndex = -1
            End If
        End Sub

        ''' <summary>
        ''' Maps officer type codes 1, 2 and 4 to role names, with a "Corporate" prefix for
        ''' corporate officers, so "2" with IsCorporateIn True gives "Corporate Director". The
        ''' string is compared numerically with the integer cases; any other number gives "", and
        ''' text that is not a number cannot be converted and raises an exception.
        ''' </summary>
        Public Shared Function GetCoTypeDesc(Type_In As String, IsCorporateIn As Boolean) As String

            Dim returnedDesc As String = ""

            If IsCorporateIn = True Then
                Select Case Type_In
                    Case 1
                        returnedDesc = "Corporate Secretary"
                    Case 2
                        returnedDesc = "Corporate Director"
                    Case 4
                        returnedDesc = "Corporate LLP Member"
                End Select

            Else
                Select Case Type_In
                    Case 1
                        returnedDesc = "Secretary"
                    Case 2
                        returnedDesc = "Director"
                    Case 4
                        returnedDesc = "LLP Member"

                End Select
            End If

            Return returnedDesc

        End Function
        ''' <summary>
        ''' Splits on single spaces only, so doubled spaces produce empty tokens. "John  Smith"
        ''' gives "John", "", "Smith", and the callers' forename join then turns the empty middle
        ''' token into the forename "John ".
        ''' </summary>
        Public Shared Function SplitName(ByVal FullName_In As String) As String()

            Dim FullName As String = FullName_In
            Dim NameArray() As String
            NameArray = FullName.Split(" ")
            Return NameArray

        End Function

        ''' <summary>
        ''' Toggles a control between its own value and the downloaded value, using the tooltip as
        ''' the second slot and the background colour as the state. After a comparison with own text
        ''' "A" and tooltip "B", the first toggle shows "B" locked in CH_Color with "A" in the
        ''' tooltip, and the second restores "A", editable, in Own_Color. A new record (CH_Color,
        ''' empty tooltip) moves its text to the tooltip, empties the box and turns Own_Color.
        ''' </summary>
        Public Shared Sub Set_CHView(Control_In As Object, ctooltip As ToolTip)

            Dim sDownloaded As String
            Dim sCurrent As String

            Select Case Control_In.GetType().ToString
                Case "System.Windows.Forms.TextBox"
                    Dim ctext As TextBox = DirectCast(Control_In, TextBox)
                    sDownloaded = ctooltip.GetToolTip(ctext).Trim
                    If sDownloaded <> "" Or ctext.BackColor = Own_Color Then
                        ctext.ReadOnly = True
                        sCurrent = ctext.Text
                        ctooltip.SetToolTip(ctext, sCurrent)
                        ' A blank download is written as a single space instead of an empty
                        ' string.
                        If sDownloaded = "" Then sDownloaded = " "
                        ctext.Text = sDownloaded
                        If ctext.BackColor = CH_Color Then
                            ctext.BackColor = Own_Color
                            ctext.ReadOnly = False
                        Else
                            ctext.BackColor = CH_Color
                            ctext.ReadOnly = True
                        End If
                    Else
                        If ctext.BackColor = CH_Color Then
                            ctext.BackColor = Own_Color
                            ctooltip.SetToolTip(ctext, ctext.Text)
                            ctext.Text = ""
                            ctext.ReadOnly = False
                        Else
                            ctext.BackColor = CH_Color
                            ctext.ReadOnly = True
                        End If
                    End If
                Case "Janus.Windows.GridEX.EditControls.EditBox"
                    Dim ctext As Janus.Windows.GridEX.EditControls.EditBox = DirectCast(Control_In, Janus.Windows.GridEX.EditControls.EditBox)
                    ' In this overload the EditBox tooltip is not trimmed and a blank download is
                    ' not replaced with a space, unlike the other text branches.
                    sDownloaded = ctooltip.GetToolTip(ctext)
                    If sDownloaded <> "" Or ctext.BackColor = Own_Color Then
                        ctext.ReadOnly = True
                        sCurrent = ctext.Text
                        ctooltip.SetToolTip(ctext, sCurrent)
                        ctext.Text = sDownloaded
                        If ctext.BackColor = CH_Color Then
                            ctext.BackColor = Own_Color
                            ctext.ReadOnly = False
                        Else
                            ctext.BackColor = CH_Color
                            ctext.ReadOnly = True
                        End If
                    Else
                        If ctext.BackColor = CH_Color Then
                            ctext.BackColor = Own_Color
                            ctooltip.SetToolTip(ctext, ctext.Text)
                            ctext.Text = ""
                            ctext.ReadOnly = False
                        Else
                            ctext.BackColor = CH_Color
                            ctext.ReadOnly = True
                        End If
                    End If
                Case "Janus.Windows.GridEX.EditControls.NumericEditBox"
                    'NEED TO CHECK THE MOD OPTION BY TESTING VALUE FOR OTHER BOXES
                    Dim cEditBox As Janus.Windows.GridEX.EditControls.NumericEditBox = DirectCast(Control_In, Janus.Windows.GridEX.EditControls.NumericEditBox)
                    sDownloaded = ctooltip.GetToolTip(cEditBox).Trim
                    If sDownloaded <> "" Or cEditBox.BackColor = Own_Color Then
                        cEditBox.ReadOnly = True
                        sCurrent = cEditBox.Text
                        ctooltip.SetToolTip(cEditBox, sCurrent)
                        If sDownloaded = "" Then sDownloaded = " "
                        cEditBox.Text = sDownloaded
                        If cEditBox.BackColor = CH_Color Then
                            cEditBox.BackColor = Own_Color
                            cEditBox.ReadOnly = False
                        Else
                            cEditBox.BackColor = CH_Color
                            cEditBox.ReadOnly = True
                        End If
                    Else
                        If cEditBox.BackColor = CH_Color Then
                            cEditBox.BackColor = Own_Color
                            ctooltip.SetToolTip(cEditBox, cEditBox.Text)
                            cEditBox.Text = ""
                            cEditBox.ReadOnly = False
                        Else
                            cEditBox.BackColor = CH_Color
                            cEditBox.ReadOnly = True
                        End If
                    End If
                Case "System.Windows.Forms.MaskedTextBox"
                    Dim ctext As MaskedTextBox = DirectCast(Control_In, MaskedTextBox)
                    sDownloaded = ctooltip.GetToolTip(ctext).Trim
                    If sDownloaded <> "" Or ctext.BackColor = Own_Color Then
                        ctext.ReadOnly = True
                        sCurrent = ctext.Text
                        ctooltip.SetToolTip(ctext, sCurrent)
                        If sDownloaded = "" Then sDownloaded = " "
                        ctext.Text = sDownloaded
                        If ctext.BackColor = CH_Color Then
                            ctext.BackColor = Own_Color
                            ctext.ReadOnly = False
                        Else
                            ctext.BackColor = CH_Color
                            ctext.ReadOnly = True
                        End If
                    Else
                        If ctext.BackColor = CH_Color Then
                            ctext.BackColor = Own_Color
                            ctooltip.SetToolTip(ctext, ctext.Text)
                            ctext.Text = ""
                            ctext.ReadOnly = False
                        Else
                            ctext.BackColor = CH_Color
                            ctext.ReadOnly = True
                        End If
                    End If
                ' The calendar records its current value as empty when it holds no date or the
                ' default DateTime text. A non-empty download is parsed with CDate, so tooltip
                ' text that is not a date raises an exception. When moving to CH_Color it stays
                ' locked from the line above.
                Case "Janus.Windows.CalendarCombo.CalendarCombo"
                    Dim dbText As Janus.Windows.CalendarCombo.CalendarCombo = DirectCast(Control_In, Janus.Windows.CalendarCombo.CalendarCombo)
                    dbText.ReadOnly = False
                    sDownloaded = ctooltip.GetToolTip(dbText).Trim
                    If sDownloaded <> "" Or dbText.BackColor = Own_Color Then
                        dbText.ReadOnly = True
                        If dbText.IsNullDate = True OrElse dbText.Text = New DateTime().ToString Then
                            sCurrent = String.Empty
                        Else
                            sCurrent = dbText.Text
                        End If
                        ctooltip.SetToolTip(dbText, sCurrent)
                        If String.IsNullOrEmpty(sDownloaded) Then
                            dbText.IsNullDate = True
                        Else
                            dbText.Text = CDate(sDownloaded)
                        End If
                        If dbText.BackColor = CH_Color Then
                            dbText.BackColor = Own_Color
                            dbText.ReadOnly = False
                        Else

                            dbText.BackColor = CH_Color

                        End If
                    Else
                        If dbText.BackColor = CH_Color Then
                            dbText.BackColor = Own_Color
                            ctooltip.SetToolTip(dbText, dbText.Text)
                            dbText.IsNullDate = True
                            ' Besides being marked null, the calendar's Value is reset to the
                            ' default DateTime.
                            dbText.Value = New DateTime
                            dbText.ReadOnly = False
                        Else
                            dbText.BackColor = CH_Color
                            dbText.ReadOnly = True
                        End If
                    End If
                ' The combo toggle compares the tooltip text directly with Value. When they
                ' differ, it swaps them and flips the colour; when they are equal, it forces
                ' Own_Color.
                Case "Janus.Windows.GridEX.EditControls.MultiColumnCombo"

                    Dim ccolumncombo As Janus.Windows.GridEX.EditControls.MultiColumnCombo = DirectCast(Control_In, Janus.Windows.GridEX.EditControls.MultiColumnCombo)
                    ccolumncombo.ReadOnly = False

                    sDownloaded = ctooltip.GetToolTip(ccolumncombo).Trim

                    If sDownloaded <> ccolumncombo.Value Then
                        If ccolumncombo.BackColor = CH_Color Then
                            ccolumncombo.BackColor = Own_Color
                        Else
                            ccolumncombo.BackColor = CH_Color
                        End If
                        sCurrent = ccolumncombo.Value
                        ctooltip.SetToolTip(ccolumncombo, sCurrent)
                        ccolumncombo.Value = sDownloaded
                    Else
                        ccolumncombo.BackColor = Own_Color
                    End If

                ' The UI combo toggle changes only colours: the selection is never changed, and
                ' the tooltip keeps the trimmed download. A case-insensitive mismatch flips
                ' between LightSteelBlue and Khaki, and a match always gives Khaki.
                Case "Janus.Windows.EditControls.UIComboBox"
                    Dim ckdCombo As Janus.Windows.EditControls.UIComboBox = DirectCast(Control_In, Janus.Windows.EditControls.UIComboBox)
                    sDownloaded = ctooltip.GetToolTip(ckdCombo).Trim

                    If ckdCombo.SelectedIndex >= 0 Then
                        sCurrent = ckdCombo.SelectedItem.Text
                    Else
                        sCurrent = String.Empty
                    End If


                    If sCurrent.ToLower <> sDownloaded.ToLower Then


                        If ckdCombo.BackColor = Color.LightSteelBlue Then
                            ckdCombo.BackColor = Color.Khaki
                        Else
                            ckdCombo.BackColor = Color.LightSteelBlue

                        End If

                    Else
                        ckdCombo.BackColor = Color.Khaki
                    End If
                    ctooltip.SetToolTip(ckdCombo, sDownloaded)
            End Select

        End Sub

        ''' <summary>
        ''' Same toggle as the overload above, with three differences. Matching is on the exact Type
        ''' object, so subclasses match no case. The EditBox branch trims and substitutes a space
        ''' like the other text branches. The check box branch uses IsNew.
        ''' </summary>
        Public Shared Sub Set_CHView(Control_In As Control, ctooltip As ToolTip, IsNew As Boolean)

            Dim sDownloaded As String

            Dim sCurrent As String
            Dim Control_Type As Type = Control_In.GetType()
            Select Case Control_Type
                Case GetType(TextBox)
                    Dim ctext As TextBox = DirectCast(Control_In, TextBox)
                    sDownloaded = ctooltip.GetToolTip(ctext).Trim
                    If sDownloaded <> "" Or ctext.BackColor = Own_Color Then
                        ctext.ReadOnly = True
                        sCurrent = ctext.Text
                        ctooltip.SetToolTip(ctext, sCurrent)
                        If sDownloaded = "" Then sDownloaded = " "
                        ctext.Text = sDownloaded
                        If ctext.BackColor = CH_Color Then
                            ctext.BackColor = Own_Color
                            ctext.ReadOnly = False
                        Else
                            ctext.BackColor = CH_Color
                            ctext.ReadOnly = True
                        End If
                    Else
                        If ctext.BackColor = CH_Color Then
                            ctext.BackColor = Own_Color
                            ctooltip.SetToolTip(ctext, ctext.Text)
                            ctext.Text = ""
                            ctext.ReadOnly = False
                        Else
                            ctext.BackColor = CH_Color
                            ctext.ReadOnly = True
                        End If
                    End If
                Case GetType(Janus.Windows.GridEX.EditControls.EditBox)
                    Dim ctext As Janus.Windows.GridEX.EditControls.EditBox = DirectCast(Control_In, Janus.Windows.GridEX.EditControls.EditBox)
                    sDownloaded = ctooltip.GetToolTip(ctext).Trim
                    If sDownloaded <> "" Or ctext.BackColor = Own_Color Then
                        ctext.ReadOnly = True
                        sCurrent = ctext.Text
                        ctooltip.SetToolTip(ctext, sCurrent)
                        If sDownloaded = "" Then sDownloaded = " "
                        ctext.Text = sDownloaded
                        If ctext.BackColor = CH_Color Then
                            ctext.BackColor = Own_Color
                            ctext.ReadOnly = False
                        Else
                            ctext.BackColor = CH_Color
                            ctext.ReadOnly = True
                        End If
                    Else
                        If ctext.BackColor = CH_Color Then
                            ctext.BackColor = Own_Color
                            ctooltip.SetToolTip(ctext, ctext.Text)
                            ctext.Text = ""
                            ctext.ReadOnly = False
                        Else
                            ctext.BackColor = CH_Color
                            ctext.ReadOnly = True
                        End If
                    End If
                Case GetType(Janus.Windows.GridEX.EditControls.NumericEditBox)
                    'NEED TO CHECK THE MOD OPTION BY TESTING VALUE FOR OTHER BOXES
                    Dim cEditBox As Janus.Windows.GridEX.EditControls.NumericEditBox = DirectCast(Control_In, Janus.Windows.GridEX.EditControls.NumericEditBox)
                    sDownloaded = ctooltip.GetToolTip(cEditBox).Trim
                    If sDownloaded <> "" Or cEditBox.BackColor = Own_Color Then
                        cEditBox.ReadOnly = True
                        sCurrent = cEditBox.Text
                        ctooltip.SetToolTip(cEditBox, sCurrent)
                        If sDownloaded = "" Then sDownloaded = " "
                        cEditBox.Text = sDownloaded
                        If cEditBox.BackColor = CH_Color Then
                            cEditBox.BackColor = Own_Color
                            cEditBox.ReadOnly = False
                        Else
                            cEditBox.BackColor = CH_Color
                            cEditBox.ReadOnly = True
                        End If
                    Else
                        If cEditBox.BackColor = CH_Color Then
                            cEditBox.BackColor = Own_Color
                            ctooltip.SetToolTip(cEditBox, cEditBox.Text)
                            cEditBox.Text = ""
                            cEditBox.ReadOnly = False
                        Else
                            cEditBox.BackColor = CH_Color
                            cEditBox.ReadOnly = True
                        End If
                    End If
                Case GetType(System.Windows.Forms.MaskedTextBox)
                    Dim ctext As MaskedTextBox = DirectCast(Control_In, MaskedTextBox)
                    sDownloaded = ctooltip.GetToolTip(ctext).Trim
                    If sDownloaded <> "" Or ctext.BackColor = Own_Color Then
                        ctext.ReadOnly = True
                        sCurrent = ctext.Text
                        ctooltip.SetToolTip(ctext, sCurrent)
                        If sDownloaded = "" Then sDownloaded = " "
                        ctext.Text = sDownloaded
                        If ctext.BackColor = CH_Color Then
                            ctext.BackColor = Own_Color
                            ctext.ReadOnly = False
                        Else
                            ctext.BackColor = CH_Color
                            ctext.ReadOnly = True
                        End If
                    Else
                        If ctext.BackColor = CH_Color Then
                            ctext.BackColor = Own_Color
                            ctooltip.SetToolTip(ctext, ctext.Text)
                            ctext.Text = ""
                            ctext.ReadOnly = False
                        Else
                            ctext.BackColor = CH_Color
                            ctext.ReadOnly = True
                        End If
                    End If
                Case GetType(Janus.Windows.CalendarCombo.CalendarCombo)
                    Dim dbText As Janus.Windows.CalendarCombo.CalendarCombo = DirectCast(Control_In, Janus.Windows.CalendarCombo.CalendarCombo)
                    dbText.ReadOnly = False
                    sDownloaded = ctooltip.GetToolTip(dbText).Trim
                    If sDownloaded <> "" OrElse dbText.BackColor = Own_Color Then
                        dbText.ReadOnly = True
                        ' OrElse keeps CDate from running on the text of a null date; the default
                        ' Date.MinValue also counts as no current value.
                        If dbText.IsNullDate = True OrElse CDate(dbText.Text) = Date.MinValue Then
                            sCurrent = String.Empty
                        Else
                            sCurrent = dbText.Text
                        End If
                        ctooltip.SetToolTip(dbText, sCurrent)
                        If String.IsNullOrEmpty(sDownloaded) Then
                            dbText.IsNullDate = True
                        Else
                            dbText.Text = CDate(sDownloaded)
                        End If
                        If dbText.BackColor = CH_Color Then
                            dbText.BackColor = Own_Color
                            dbText.ReadOnly = False
                        Else
                            dbText.BackColor = CH_Color

                        End If
                    Else
                        If dbText.BackColor = CH_Color Then
                            dbText.BackColor = Own_Color
                            ctooltip.SetToolTip(dbText, dbText.Text)
                            dbText.IsNullDate = True
                            dbText.Value = Date.MinValue
                            dbText.ReadOnly = False
                        Else
                            dbText.BackColor = CH_Color
                            dbText.ReadOnly = True
                        End If
                    End If
                Case GetType(Janus.Windows.GridEX.EditControls.MultiColumnCombo)
                    Dim ccolumncombo As Janus.Windows.GridEX.EditControls.MultiColumnCombo = DirectCast(Control_In, Janus.Windows.GridEX.EditControls.MultiColumnCombo)
                    ccolumncombo.ReadOnly = False
                    sDownloaded = ctooltip.GetToolTip(ccolumncombo).Trim
                    If sDownloaded <> ccolumncombo.Value Then
                        If ccolumncombo.BackColor = CH_Color Then
                            ccolumncombo.BackColor = Own_Color
                        Else
                            ccolumncombo.BackColor = CH_Color
                        End If
                        sCurrent = ccolumncombo.Value
                        ctooltip.SetToolTip(ccolumncombo, sCurrent)
                        ccolumncombo.Value = sDownloaded
                    Else
                        ccolumncombo.BackColor = Own_Color
                    End If
                ' When something is selected, the combo is painted LightSteelBlue if the selection
                ' text equals the download exactly (case counts), otherwise Khaki. The downloaded
                ' item in the list is also highlighted; with nothing selected, the background is
                ' left as it is.
                Case GetType(Janus.Windows.EditControls.UIComboBox)
                    Dim ckdCombo As Janus.Windows.EditControls.UIComboBox = DirectCast(Control_In, Janus.Windows.EditControls.UIComboBox)
                    sDownloaded = ctooltip.GetToolTip(Control_In).Trim

                    If ckdCombo.SelectedIndex >= 0 Then
                        If sDownloaded = ckdCombo.SelectedItem.Text Then
                            ckdCombo.BackColor = Color.LightSteelBlue
                        Else
                            ckdCombo.BackColor = Color.Khaki
                        End If

                    End If
                    For Each item As Janus.Windows.EditControls.UIComboBoxItem In ckdCombo.Items
                        If item.Text = sDownloaded Then
                            item.FormatStyle.BackColor = Color.LightSteelBlue
                        End If
                    Next

                ' The tooltip is read before being rewritten from the current state, checked
                ' giving "UNCHECKED" and unchecked giving "CHECKED". For a new record whose
                ' tooltip was empty the box is forced to Khaki; otherwise the colour flips between
                ' LightSteelBlue and Khaki.
                Case GetType(System.Windows.Forms.CheckBox)
                    Dim ckdCheck As CheckBox = DirectCast(Control_In, CheckBox)
                    Dim Downloaded As String = ctooltip.GetToolTip(ckdCheck)
                    If ckdCheck.Checked = True Then
                        sCurrent = "UNCHECKED"
                    Else
                        sCurrent = "CHECKED"
                    End If
                    ctooltip.SetToolTip(ckdCheck, sCurrent)
                    If IsNew Then
                        If Downloaded = String.Empty Then
                            ckdCheck.BackColor = Color.Khaki
                        Else
                            If ckdCheck.BackColor = Color.LightSteelBlue Then
                                ckdCheck.BackColor = Color.Khaki
                            Else
                                ckdCheck.BackColor = Color.LightSteelBlue
                            End If
                        End If
                    Else

                        If ckdCheck.BackColor = Color.LightSteelBlue Then
                            ckdCheck.BackColor = Color.Khaki
                        Else
                            ckdCheck.BackColor = Color.LightSteelBlue
                        End If
                    End If
            End Select
        End Sub
        ''' <summary>
        ''' Sets the combo's background from the style of the drop-down row whose ValueCell_In cell
        ''' equals the current Value: a Khaki row gives Khaki, any other styled row gives Own_Color,
        ''' and the loop stops there. A row with no style sets bg_Color but the scan goes on, so a
        ''' later matching row can override it. Per-row exceptions are ignored.
        ''' </summary>
        Public Shared Sub Set_DD_CHView(dd_ctrl As Janus.Windows.GridEX.EditControls.MultiColumnCombo, Optional ValueCell_In As Integer = 0)
            If dd_ctrl Is Nothing Then  'PROBLEMS IS THAT THE ROW SELECTION OF A GRID MAKES THE VALUE-CELL ITEMS IN EACH ROW CHANGE AND SO MUST BE RESET MANUALLY
            Else


                Dim CGrid As Janus.Windows.GridEX.GridEXRow
                Dim myFormat As New Janus.Windows.GridEX.GridEXFormatStyle
                Dim FormatChanged As New Janus.Windows.GridEX.GridEXFormatStyle
                myFormat.BackColor = Color.White
                myFormat.ForeColor = Color.Black
                FormatChanged.BackColor = Color.LightBlue
                FormatChanged.ForeColor = Color.Black

                For r As Integer = 0 To dd_ctrl.DropDownList.RowCount - 1

                    CGrid = dd_ctrl.DropDownList.GetRow(r)
                    Try

                        If CGrid.RowStyle IsNot Nothing Then
                            If CGrid.RowStyle.BackColor = Color.Khaki Then
                                If dd_ctrl.Value = CGrid.Cells(ValueCell_In).Value Then
                                    dd_ctrl.BackColor = CGrid.RowStyle.BackColor
                                    dd_ctrl.ForeColor = Color.Black
                                    Exit For
                                End If
                            Else
                                If dd_ctrl.Value = CGrid.Cells(ValueCell_In).Value Then
                                    dd_ctrl.BackColor = Own_Color
                                    dd_ctrl.ForeColor = Color.Black
                                    Exit For
                                End If
                            End If

                        Else
                            dd_ctrl.BackColor = bg_Color
                            dd_ctrl.ForeColor = Color.Black

                        End If
                    Catch ex As Exception

                    End Try
                Next

            End If

        End Sub
        ''' <summary>
        ''' Works only when a row is selected, and otherwise returns False. It returns True and
        ''' paints Khaki when the combo's Value already equals sCHValueIn exactly; otherwise it
        ''' paints LightSteelBlue. Drop-down rows whose iColumn cell equals sCHValueIn (trimmed,
        ''' case-insensitive) become Khaki and all others white.
        ''' </summary>
        Public Shared Function Set_DD_CHView(dd_ctrl As Janus.Windows.GridEX.EditControls.MultiColumnCombo, sCHValueIn As String, Optional iColumn As Integer = 0) As Boolean

            'ON SELECTION OF THE CURRENT VALUE GO THROUGH AND UPDATE ALL TEXT AND CBO HERE
            'CAN ALSO DELETE THESE WHEN COMMIT TAKES PLACE SO NO BAD DATA
            If Not dd_ctrl Is Nothing AndAlso dd_ctrl.SelectedIndex >= 0 Then
                Dim CGrid As Janus.Windows.GridEX.GridEXRow
                Dim myFormat As New Janus.Windows.GridEX.GridEXFormatStyle
                Dim FormatChanged As New Janus.Windows.GridEX.GridEXFormatStyle
                Dim CHFormat As New Janus.Windows.GridEX.GridEXFormatStyle
                myFormat.BackColor = Color.White
                myFormat.ForeColor = Color.Black
                FormatChanged.BackColor = Color.LightBlue
                FormatChanged.ForeColor = Color.Black
                CHFormat.BackColor = Color.Khaki
                CHFormat.ForeColor = Color.Black


                'IF DEFAULT VALUE EQUALS IN VALUE
                If dd_ctrl.Value.Equals(sCHValueIn) Then
                    dd_ctrl.BackColor = Color.Khaki
                    Set_DD_CHView = True
                Else
                    dd_ctrl.BackColor = Color.LightSteelBlue
                    Set_DD_CHView = False
                End If

                'CHANGE ALL MATCHING COMBOBOX GRID ROWS
                For r As Integer = 0 To dd_ctrl.DropDownList.RowCount - 1
                    CGrid = dd_ctrl.DropDownList.GetRow(r)
                    If CGrid.Cells(iColumn).Value.ToUpper.Trim = sCHValueIn.ToUpper.Trim Then
                        CGrid.RowStyle = CHFormat
                    Else
                        CGrid.RowStyle = myFormat
                    End If
                Next
            End If
        End Function

        ''' <summary>
        ''' Outside cancel, every data row whose iColumnValue cell equals FieldIn is highlighted and
        ''' selected, with the combo painted Khaki. The result is FieldIn when no row matched and ""
        ''' when one did, so the caller gets back any value the list could not show. On cancel,
        ''' Value is set to FieldIn, the combo is painted LightBlue unless it equals FieldIn2 (then
        ''' Khaki), rows equal to FieldIn2 are highlighted, and the result is always FieldIn.
        ''' </summary>
        Public Shared Function SetCHComboBoxView(cboCtrl As Janus.Windows.GridEX.EditControls.MultiColumnCombo, iColumnValue As Integer, FieldIn As String, Optional bCancel As Boolean = False, Optional FieldIn2 As String = "") As String
            Dim bFound As Boolean = False
            Dim StrReturned As String = ""

            Dim bg_Format As New Janus.Windows.GridEX.GridEXFormatStyle
            Dim changingformat As New Janus.Windows.GridEX.GridEXFormatStyle
            Dim CH_Format As New Janus.Windows.GridEX.GridEXFormatStyle
            bg_Format.BackColor = Color.White
            bg_Format.ForeColor = Color.Black

            changingformat.BackColor = Color.LightBlue
            changingformat.ForeColor = Color.Black

            CH_Format.BackColor = Color.Khaki
            CH_Format.ForeColor = Color.Black

            If bCancel = False Then
                For Each dr As Janus.Windows.GridEX.GridEXRow In cboCtrl.DropDownList.GetDataRows()

                    If dr.Cells(iColumnValue).Value = FieldIn Then
                        bFound = True
                        cboCtrl.Value = FieldIn
                        cboCtrl.BackColor = Color.Khaki
                        cboCtrl.ForeColor = Color.Black
                        dr.RowStyle = CH_Format
                    Else
                        dr.RowStyle = bg_Format
                    End If
                Next

            Else
                cboCtrl.Value = FieldIn
                If cboCtrl.Value <> FieldIn2 Then
                    cboCtrl.BackColor = changingformat.BackColor
                    cboCtrl.ForeColor = changingformat.ForeColor
                Else
                    cboCtrl.BackColor = CH_Format.BackColor
                    cboCtrl.ForeColor = CH_Format.ForeColor
                End If
                For Each dr As Janus.Windows.GridEX.GridEXRow In cboCtrl.DropDownList.GetDataRows()
                    If dr.Cells(iColumnValue).Value = FieldIn2 Then
                        dr.RowStyle = CH_Format
                    Else
                        dr.RowStyle = bg_Format
                    End If

                Next
            End If

            If bFound = False Then
                StrReturned = FieldIn
            End If


            Return StrReturned
        End Function

        ''' <summary>
        ''' A value type filled by GetPSCOfficerKeys. Any field not assigned there stays Nothing,
        ''' which the PSC matching has to tolerate, for example a two-word name leaves SurnameKey as
        ''' Nothing.
        ''' </summary>
        Public Structure PSCOfficerKey
            Public ForeNameKey As String
            Public SurnameKey As String
            Public TitleKey As String
        End Structure

    End Class
End Namespace
