' Loads and saves a client's distribution group choices. GetClientGroups joins every
' TemplateLetter group to the client's Groups rows, turns each row into a
' ClsDistributionGroupItems and nests sub groups under their parent. SaveClientGroups walks that
' tree and inserts, updates or deletes Groups rows based on each item's Refno and Checked. The two
' Main-category methods handle rows still held by parent groups that have children.
Imports System.Text
Public Class ClsclientDistributionGroup

    Public Sub New()

    End Sub
    Public Function GetClientGroups(ByVal lClientRefno As Long) As List(Of ClsDistributionGroupItems)

        Dim lstGroups As New List(Of ClsDistributionGroupItems)
        Dim lstTempGroups As New List(Of ClsDistributionGroupItems)
        Dim lstsubGroup As New List(Of clsDistributionGroup)

        Dim lstGrodusers As List(Of clsDistributionGroup) = clsOptionsManager.GetDistributionGroupList()

        Dim sCmd As New System.Text.StringBuilder

        ' The left join keeps every TemplateLetter group. checked is True only where the client
        ' already has a Groups row; otherwise gr.Refno is NULL.
        sCmd.Append("SELECT tl.GroupName as GroupName, gr.Refno as Refno, gr.CLientNo, tl.Refno as GroupRefno, tl.sub_group_refno As SubGrpRef, ")
        sCmd.Append("IIf(gr.CLientNo Is Not Null,True,False) AS checked ")
        sCmd.Append("FROM TemplateLetter tl LEFT JOIN (Select * from Groups where clientNo = " & lClientRefno & ") as gr ")
        sCmd.Append("ON tl.Refno = gr.GroupRefno ")


        Dim sSQL As String = sCmd.ToString
        sCmd.Clear()

        Dim lstMain, lstsub As List(Of ClsDistributionGroupItems)
        Try
            Dim dtdata As DataTable = DAC_DAL.Dac.ExecDataTable(sSQL)
            For Each oDr In dtdata.Rows

                Dim oGroup = New ClsDistributionGroupItems
                ' A NULL Refno becomes 0, which the save logic treats as not yet stored.
                oGroup.Refno = NzLong(oDr("Refno"), 0)
                oGroup.GroupRefno = oDr("GroupRefno")
                oGroup.GroupName = oDr("GroupName")
                oGroup.Checked = oDr("Checked")
                oGroup.ClientNo = lClientRefno
                oGroup.SubGroupRefno = IIf(IsDBNull(oDr("SubGrpRef")), 0, oDr("SubGrpRef"))


                Dim lstItemSubGroups As New List(Of clsDistributionGroup)
                For Each iClient As clsDistributionGroup In lstItemSubGroups
                    Dim irefno As Long = iClient.RefNo

                Next
                If lstItemSubGroups.Count > 0 Then
                    oGroup.ListOfSubGroups = lstItemSubGroups
                End If
                lstGroups.Add(oGroup)

            Next
            ' Splits the flat list: SubGroupRefno 0 marks a top-level group, and any other value
            ' names the parent's GroupRefno.
            lstMain = lstGroups.FindAll(Function(ByVal x As ClsDistributionGroupItems) x.SubGroupRefno = 0)
            lstsub = lstGroups.FindAll(Function(ByVal x As ClsDistributionGroupItems) x.SubGroupRefno <> 0)


            ' Attaches each sub group to the parent whose GroupRefno matches, and ticks the parent
            ' when any child is ticked. Example: group 5 is top level, group 7 has sub_group_refno
            ' 5, and the client has a row for 7 only. Then 7 is Checked, so 5 becomes Checked
            ' while its Refno stays 0. Sub groups with no matching parent are left out of the
            ' returned list.
            For Each iSub In lstsub
                For Each iMain In lstMain

                    If iMain.GroupRefno = iSub.SubGroupRefno Then
                        If iSub.Checked = True Then
                            If iMain.Checked = False Then
                                iMain.Checked = True
                            End If
                        End If
                        iMain.AddSubGroupItem(iSub)
                    End If

                Next

            Next
            
        Catch ex As Exception
            Throw ex
        End Try
        Return lstMain

    End Function

    ''' <summary>
    ''' Runs the same join without sub-group data and returns the raw DataTable.
    ''' </summary>
    Public Function GetClientGroupsWithValues(ByVal lclientRefno As Long) As DataTable
        Dim dtGroups As New DataTable
        Dim sSql As String = "SELECT TemplateLetter.GroupName, Groups.CLientNo, TemplateLetter.Refno, IIf(Groups.CLientNo Is Not Null,True,False) AS checked" & _
                     " FROM TemplateLetter LEFT JOIN (Select * from Groups where clientNo = " & lclientRefno & ") as groups ON TemplateLetter.Refno = Groups.GroupRefno"
        dtGroups = DAC_DAL.Dac.ExecDataTable(sSql)
        Return dtGroups
    End Function

    ''' <summary>
    ''' Items without children follow one rule: Refno 0 and checked inserts, Refno set and unchecked
    ''' deletes, Refno set and checked updates, and Refno 0 and unchecked does nothing. For items
    ''' with children only the children are saved, and the parent's own row is left as it is.
    ''' Returns the same list, whose Refno values InsertData and Delete have changed.
    ''' </summary>
    Public Function SaveClientGroups(ByVal lstGroups As List(Of ClsDistributionGroupItems), ByVal ClientIDs As clsOTHERGUIDs, ByVal lClientRefno As Long) As List(Of ClsDistributionGroupItems)

        Dim oBlL As New ClientStoreBLL
        ' Falls back to getClientGUIDValues only when the caller passes no GUIDs; the same object
        ' is then assigned to every item.
        If ClientIDs Is Nothing Then
            ClientIDs = oBlL.getClientGUIDValues(lClientRefno, False)
        End If
        For Each oItem In lstGroups
            oItem.OtherGUIDs = ClientIDs
            oItem.ClientNo = lClientRefno
            If oItem.ListOfSubGroupItems Is Nothing Then

                If oItem.Refno = Nothing And oItem.Checked Then
                    oItem.InsertData()
                ElseIf oItem.Refno <> Nothing And Not oItem.Checked Then
                    oItem.Delete()
                ElseIf oItem.Refno <> Nothing And oItem.Checked Then
                    oItem.UpdateData()
                End If
            Else
                UpdateSubGroupItems(oItem.ListOfSubGroupItems, ClientIDs, lClientRefno)
            End If

        Next
        Return lstGroups


    End Function
    ''' <summary>
    ''' Returns True when any parent group with children still has a stored Groups row. Otherwise it
    ''' returns False, because the function result defaults to False.
    ''' </summary>
    Public Function CheckMainCategoryForSavedrecords(ByVal lstGroups As List(Of ClsDistributionGroupItems)) As Boolean
        For Each oItem In lstGroups
            If oItem.ListOfSubGroupItems IsNot Nothing Then
                If oItem.Refno <> Nothing Then
                    CheckMainCategoryForSavedrecords = True

                End If
            End If

        Next
    End Function
    ''' <summary>
    ''' Deletes the rows held by parent groups with children, leaving the children untouched and
    ''' resetting each deleted parent's Refno to 0.
    ''' </summary>
    Public Sub DeleteMainCategoryDistGroupRecords(ByVal lstGroups As List(Of ClsDistributionGroupItems))
        For Each oItem In lstGroups
            If oItem.ListOfSubGroupItems IsNot Nothing Then
                If oItem.Refno <> Nothing Then
                    oItem.Delete()
                End If
            End If

        Next


    End Sub
    ''' <summary>
    ''' Applies the same insert, update or delete rule to each child item; a Nothing or empty list
    ''' does nothing.
    ''' </summary>
    Private Sub UpdateSubGroupItems(ByVal lstsubitems As List(Of ClsDistributionGroupItems), ByVal GUIDs As clsOTHERGUIDs, ByVal lrefno As Long)
        If lstsubitems IsNot Nothing AndAlso lstsubitems.Count > 0 Then
            For Each Oitem In lstsubitems
                Oitem.OtherGUIDs = GUIDs
                Oitem.ClientNo = lrefno
                If Oitem.Refno = Nothing And Oitem.Checked Then
                    Oitem.InsertData()
                ElseIf Oitem.Refno <> Nothing And Not Oitem.Checked Then
                    Oitem.Delete()
                ElseIf Oitem.Refno <> Nothing And Oitem.Checked Then
                    Oitem.UpdateData()
                End If
            Next
        End If
    End Sub
   
End Class
