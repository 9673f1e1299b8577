' Shows a grid of employee rows that can be narrowed to one stage by filtering the
' "AENotificationSent" column against the Stage value. Callers set Stage and then GridDataTable
' before the form loads, because Load reads Stage once to decide whether the toggle button appears
' and whether the filter starts on. bStage records whether the stage filter is off (True) or on
' (False) and is shared by the toggle, reset and load handlers. The form keeps itself maximized
' with no window buttons.
Imports Janus.Windows.GridEX
Imports System.Reflection

Public Class frmPayrollList
    Private m_GridData As DataTable
    ''' <summary>
    ''' -1 means no stage was given, so no stage filter or toggle button is offered.
    ''' </summary>
    Private m_Stage As Long = -1
    Private bStage As Boolean = False

    Public Property GridDataTable() As DataTable
        Get
            Return m_GridData
        End Get
        Set(ByVal value As DataTable)
            Try
                m_GridData = value
                ' Binding here lets a new table replace the shown rows at any time after the form
                ' exists.
                grdEmployees.DataSource = m_GridData
                grdEmployees.Refetch()
            Catch ex As Exception
                Throw ex
            End Try
        End Set
    End Property

    Public Property Stage() As Long
        Get
            Return m_Stage
        End Get
        Set(ByVal value As Long)
            m_Stage = value
        End Set
    End Property

    Public Sub SetVisualStyleManager(ByRef vsm As Janus.Windows.Common.VisualStyleManager)

        Dim myProperty As PropertyInfo
        Try
            If vsm Is Nothing Then Exit Sub
            ' Only the form's direct child controls are visited, and the property name is matched
            ' case-insensitively.
            For Each ctrlMe As Control In Controls
                'search for property named VisualStyleManager
                For Each myProperty In ctrlMe.GetType().GetProperties
                    If myProperty.Name.ToLower() = "visualstylemanager" Then
                        myProperty.SetValue(ctrlMe, vsm, Nothing)
                    End If
                Next
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub MakeMaxi()

        Try
            Me.WindowState = FormWindowState.Maximized
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.ControlBox = False
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Any resize, including an attempted restore, puts the form back to maximized.
    ''' </summary>
    Private Sub frmPayrollList_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize
        Try
            MakeMaxi()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub


    Private Sub btn_GridReset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_GridReset.Click
        Try

            ' With a stage set, reset goes back to the filtered view rather than to all rows, and
            ' in both cases any grouping is dropped.
            If m_Stage = -1 Then
                bStage = True
                grdEmployees.RemoveFilters()
            Else
                bStage = False
                setFilter()
            End If
            grdEmployees.RootTable.Groups.Clear()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmPayrollList_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        setStageFilter()
    End Sub

    Private Sub setStageFilter()

        ' For example, with Stage = 2 the grid opens showing only rows whose AENotificationSent
        ' equals 2, and the button reads "All".
        If m_Stage > -1 Then
            btn_StageOnly.Visible = True
            bStage = False
            setFilter()
        Else
            btn_StageOnly.Visible = False
        End If
    End Sub

    Private Sub btn_StageOnly_Click(sender As System.Object, e As System.EventArgs) Handles btn_StageOnly.Click
        ' Each click flips between the filtered view and all rows, and the button text names the
        ' view the next click will give.
        If bStage = False Then
            bStage = True
            grdEmployees.RemoveFilters()
            btn_StageOnly.Text = "Stage Only"
        Else
            bStage = False
            setFilter()
        End If
    End Sub
    Private Sub setFilter()

        Dim jcAWStage As GridEXColumn = grdEmployees.RootTable.Columns.Item("AENotificationSent")
        ' The column must exist in the root table, otherwise the lookup has nothing to filter on.
        Dim jfcStage As GridEXFilterCondition = New GridEXFilterCondition(jcAWStage, ConditionOperator.Equal, m_Stage)
        grdEmployees.RootTable.ApplyFilter(jfcStage)

        btn_StageOnly.Text = "All"

    End Sub
End Class
