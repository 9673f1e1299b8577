Imports ClientManager_BLL.ImportStuff

''' <summary>
''' Imports clients from a CSV file through clsImporter. The file's first line holds the headings;
''' each heading is mapped to a client field (ClientEnum). The Lanviria and Cloud Tax formats take
''' their mapping from the default mapping file in the tax program's organisation folder; a custom
''' import is mapped in the grid, and its mapping can be saved to and loaded from a mapping file.
''' The form closes after an import, so the caller's Cancel branch refreshes the client list.
''' </summary>
Public Class frmImportMapping

    ''' <summary>
    ''' Grid values that are not client fields: not mapped, and the three job columns clsImporter
    ''' reads by position (the Y/N flag that creates the client's tax job, and the job's period).
    ''' </summary>
    Private Const cNotMapped As Integer = -1
    Private Const cJobFlag As Integer = -2
    Private Const cPeriodStart As Integer = -3
    Private Const cPeriodEnd As Integer = -4

    Private m_ImportEnumType As Integer = clsImporter.ImportFileType.Custom
    Private m_Headings As String() = Nothing
    Private m_Lines As List(Of String) = Nothing
    ''' <summary>
    ''' The grid's field names and the numbers they stand for.
    ''' </summary>
    Private ReadOnly m_Fields As New Dictionary(Of String, Integer)

    ''' <summary>
    ''' 1 Lanviria, 2 Cloud Tax (BRAROZO), 3 Custom (clsImporter.ImportFileType).
    ''' </summary>
    Public Property ImportEnumType() As Integer
        Get
            Return m_ImportEnumType
        End Get
        Set(ByVal value As Integer)
            m_ImportEnumType = value
        End Set
    End Property

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Icon = My.Resources.PracticeManager

        m_Fields.Add("(not mapped)", cNotMapped)
        For Each value As ClientEnum In [Enum].GetValues(GetType(ClientEnum))
            m_Fields.Add(value.ToString.Trim("_"c), CInt(value))
        Next
        m_Fields.Add("Create tax job (Y/N)", cJobFlag)
        m_Fields.Add("Job period start", cPeriodStart)
        m_Fields.Add("Job period end", cPeriodEnd)
        ' The grid shows each heading's field; the list below it sets the field of the selected row.
        cbo_Field.Items.AddRange(m_Fields.Keys.ToArray)
    End Sub

#Region " File and mapping "
    ''' <summary>
    ''' The default mapping file of the format, in the tax program's organisation folder.
    ''' </summary>
    Private Function DefaultMappingFile() As String
        Dim sOrgFolder As String = GetSetting("Tax " & ClientManager_BLL.clsClientM.TAXVersion.ToString, "Paths", "OrgFile", "").Trim
        If m_ImportEnumType = clsImporter.ImportFileType.BRAROZO Then
            Return System.IO.Path.Combine(sOrgFolder, "BRAROZODefaultImportMapping.txt")
        End If
        Return System.IO.Path.Combine(sOrgFolder, "LanviriaDefaultImportMapping.txt")
    End Function

    Private Function ReadImportFile() As Boolean
        Using dlg As New OpenFileDialog
            dlg.Filter = "CSV files (*.csv)|*.csv|All files (*.*)|*.*"
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Return False
            m_Lines = New List(Of String)(System.IO.File.ReadAllLines(dlg.FileName))
        End Using
        If m_Lines.Count = 0 Then
            MessageBox.Show("The file is empty.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If
        m_Headings = New clsImporter().CleanArrayLineString(m_Lines(0))
        Return m_Headings IsNot Nothing
    End Function

    ''' <summary>
    ''' One grid row per heading, mapped as the dictionary says (unmapped where it says nothing).
    ''' </summary>
    Private Sub ShowMapping(ByVal pMapping As Dictionary(Of String, Integer))
        grdMapping.Rows.Clear()
        If m_Headings Is Nothing Then Exit Sub
        For Each heading As String In m_Headings
            Dim value As Integer = cNotMapped
            If pMapping IsNot Nothing AndAlso pMapping.ContainsKey(heading) Then value = pMapping(heading)
            If Not m_Fields.ContainsValue(value) Then value = cNotMapped
            grdMapping.Rows.Add(heading, m_Fields.First(Function(f) f.Value = value).Key)
        Next
        grdMapping_SelectionChanged(grdMapping, EventArgs.Empty)
    End Sub

    Private Function GridMapping() As Dictionary(Of String, Integer)
        Dim mapping As New Dictionary(Of String, Integer)
        For Each row As DataGridViewRow In grdMapping.Rows
            If Not mapping.ContainsKey(CStr(row.Cells(colHeading.Index).Value)) Then
                Dim field As String = NzString(row.Cells(colField.Index).Value, "")
                mapping.Add(CStr(row.Cells(colHeading.Index).Value), If(m_Fields.ContainsKey(field), m_Fields(field), cNotMapped))
            End If
        Next
        Return mapping
    End Function
#End Region

#Region " Import "
    ''' <summary>
    ''' Imports every line after the headings with the mapping given (heading to field), then
    ''' reports the count and the lines that did not import, and closes the form.
    ''' </summary>
    Private Sub RunImport(ByVal oImport As clsImporter, ByVal pMapping As Dictionary(Of String, Integer))
        Dim map As New List(Of Integer)
        Dim errors As New List(Of String)

        For Each heading As String In m_Headings
            Dim value As Integer = cNotMapped
            If pMapping.ContainsKey(heading) Then value = pMapping(heading)
            If pMapping.ContainsKey(heading.Trim) Then value = pMapping(heading.Trim)
            Select Case value
                Case cJobFlag : oImport.TaxIndex = map.Count
                Case cPeriodStart : oImport.CTStartDateIndex = map.Count
                Case cPeriodEnd : oImport.CTEndDateIndex = map.Count
            End Select
            map.Add(value)
        Next
        oImport.HeadingArray = m_Headings
        oImport.SetMapArray(map)

        Me.Cursor = Cursors.WaitCursor
        For i As Integer = 1 To m_Lines.Count - 1
            Dim customerArray As String() = Nothing
            If oImport.ValidateMapping(m_Lines(i), customerArray, i + 1) Then
                Try
                    Dim sJob As String = ""
                    oImport.ImportClientMapped(customerArray, sJob)
                    ' A job is made only where a column says which clients get one.
                    If sJob <> "" AndAlso oImport.TaxIndex >= 0 Then oImport.PartCreateService(sJob, customerArray)
                Catch ex As Exception
                    errors.Add("Line " & (i + 1).ToString & ": " & ex.Message)
                End Try
                If Not String.IsNullOrEmpty(oImport.ImportError) Then errors.Add(oImport.ImportError)
            ElseIf Not oImport.MappingExists Then
                Me.Cursor = Cursors.Default
                MessageBox.Show(oImport.ErrorMessage, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            ElseIf Not String.IsNullOrEmpty(oImport.ImportError) Then
                errors.Add(oImport.ImportError)
            End If
        Next
        Me.Cursor = Cursors.Default

        Dim msg As String = "Import complete. " & oImport.UpdateCount.ToString & " clients imported or updated."
        If errors.Count > 0 Then msg &= vbNewLine & vbNewLine & String.Join(vbNewLine, errors.Take(20))
        MessageBox.Show(msg, "Import", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Close()
    End Sub
#End Region

#Region " Buttons "
    Private Sub btn_PrintText_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_PrintText.Click
        If Not ReadImportFile() Then Exit Sub
        If m_ImportEnumType = clsImporter.ImportFileType.Custom Then
            ' A mapping loaded before the file was chosen still applies to the same headings.
            ShowMapping(m_LoadedMapping)
        Else
            Dim oImport As New clsImporter(CType(m_ImportEnumType, clsImporter.ImportFileType))
            If oImport.ReadDefaultMappingFile(DefaultMappingFile(), CType(m_ImportEnumType, clsImporter.ImportFileType), m_Headings) Then
                RunImport(oImport, oImport.MappingDictionary)
            Else
                MessageBox.Show("The default mapping file is not a mapping file of this format.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
    End Sub

    Private m_LoadedMapping As Dictionary(Of String, Integer) = Nothing

    Private Sub btn_LoadMap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_LoadMap.Click
        Using dlg As New OpenFileDialog
            dlg.Filter = "Mapping files (*.txt)|*.txt|All files (*.*)|*.*"
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            Dim oImport As New clsImporter(clsImporter.ImportFileType.Custom)
            If oImport.ReadMappingFile(dlg.FileName, clsImporter.ImportFileType.Custom) Then
                m_LoadedMapping = oImport.MappingDictionary
                ShowMapping(m_LoadedMapping)
            End If
        End Using
    End Sub

    Private Sub btn_SaveMap_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_SaveMap.Click
        Using dlg As New SaveFileDialog
            dlg.Filter = "Mapping files (*.txt)|*.txt"
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            Using w As New System.IO.StreamWriter(dlg.FileName)
                ' The layout ReadMappingFile reads: a header line, then "heading,field number".
                w.WriteLine("*CUSTOM MAPPING FILE*")
                For Each item As KeyValuePair(Of String, Integer) In GridMapping()
                    w.WriteLine(item.Key & "," & item.Value.ToString)
                Next
            End Using
        End Using
    End Sub

    Private Sub btn_Clear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Clear.Click
        m_LoadedMapping = Nothing
        ShowMapping(Nothing)
    End Sub

    Private Sub OK_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If m_Headings Is Nothing OrElse grdMapping.Rows.Count = 0 Then
            MessageBox.Show("Please choose the file to import first.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        RunImport(New clsImporter(clsImporter.ImportFileType.Custom), GridMapping())
    End Sub

    Private Sub grdMapping_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdMapping.SelectionChanged
        If grdMapping.CurrentRow IsNot Nothing Then cbo_Field.SelectedItem = grdMapping.CurrentRow.Cells(colField.Index).Value
    End Sub

    Private Sub cbo_Field_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_Field.SelectedIndexChanged
        If grdMapping.CurrentRow IsNot Nothing AndAlso cbo_Field.SelectedItem IsNot Nothing Then grdMapping.CurrentRow.Cells(colField.Index).Value = cbo_Field.SelectedItem
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.Close()
    End Sub
#End Region

End Class
