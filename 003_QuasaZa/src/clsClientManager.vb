Imports DAC_DAL.Dac
Imports QuasaZa.OpenspaceService1

''' <summary>
''' Shared routines that bring the local OpenspaceClientDetail records into line with the client
''' list held on OpenSpace.
''' </summary>
Public Class clsClientManager

    ''' <summary>
    ''' Syncs OpenSpace with the local PM store.
    ''' </summary>
    ''' <param name="pPartnerUsername">OpenSpace Username</param>
    ''' <param name="pPartnerPassword">OpenSpace Password</param>
    ''' <param name="pSilent">Run in silent mode (no prompt for user input)</param>
    ''' <param name="pErrored">Used to return whether an error has occurred.</param>
    ''' <returns>Returns True on success or False on error.</returns>
    Public Shared Function SyncClientLists(ByVal pPartnerUsername As String, _
                                           ByVal pPartnerPassword As String, _
                                           ByVal pSilent As Boolean, _
                                           ByRef pErrored As Boolean) As Boolean

        Dim lClientsOnOpenspace As List(Of ClientInfo) = Nothing
        Dim lClientsOnPMOpenspace As List(Of clsClientDetail) = Nothing
        Dim lClientDetail As clsClientDetail = Nothing
        Dim iClientInfo As ClientInfo
        ' Read once per sync. The default "0" converts to False. When it is False the
        ' ActiveOnOpenSpace flags are never touched.
        Dim lDebugActive As Boolean = CBool(GetSetting("CM+", "Controls", "KOSDebugActive", "0"))


        'Pass back the return from calling the openspace function.
        SyncClientLists = False

        ' The fetch has its own Try so that service faults (3000) and other exceptions (3001) are
        ' reported apart. The local store is only read once the fetch has succeeded.
        Try

            'Get the clients from OpenSpace....
            lClientsOnOpenspace = clsOpenspaceManager.GetOpenSpaceClientList(pPartnerUsername, pPartnerPassword)
            ' Reached only when the call returns. Any exception leaves this False, which skips
            ' every later step.
            SyncClientLists = True

        Catch lFex As System.ServiceModel.FaultException
            pErrored = True
            SyncClientLists = False
            clsFaultAndExceptionManager.FaultHandler(lFex, 3000, pSilent)

        Catch lEx As System.Exception
            pErrored = True
            SyncClientLists = False
            clsFaultAndExceptionManager.ExceptionHandler(lEx, 3001, pSilent)

        End Try

        If SyncClientLists = True Then
            'Get a list of all OpenSpaceClientDetail records.
            lClientsOnPMOpenspace = GetPMOpenspaceClientDetails( _
                    pErrored:=pErrored, _
                    pSilent:=pSilent, _
                    OnlyActive:=False)

            ' pErrored is only ever set True here, never cleared. A caller that passes True in
            ' gets no sync even when both reads succeed.
            SyncClientLists = Not pErrored

        End If

        Try
            If SyncClientLists = True Then

                'Now we have both lists, look for clients on OpenSpace 
                'and check if they exist in our OpenSpaceClientDetail store.
                'If they don't then we need to add them.
                'If they do then we update the status.

                If lDebugActive = True Then

                    'We set the value of ActiveOnOpenSpace ONLY if the KOSDebugActive is set to True.
                    If lClientsOnPMOpenspace IsNot Nothing Then
                        'We will set them all to false first....
                        'We set them active if they have been returned from OpenSpace.
                        For Each lClient As clsClientDetail In lClientsOnPMOpenspace
                            ' Every record is cleared and saved before the OpenSpace list is
                            ' walked. Clients that OpenSpace no longer returns therefore end up
                            ' False. An exception part way through leaves some records cleared and
                            ' some untouched.
                            lClient.ActiveOnOpenSpace = False
                            lClient.Save()
                        Next
                    End If

                End If

                If lClientsOnOpenspace IsNot Nothing Then

                    'Get the count of the clients returned from OpenSpace.
                    Dim lClientsFromOpenSpaceCount As Long = lClientsOnOpenspace.Count
                    ' The count is held as a Long, so each index is narrowed with CInt before Item
                    ' is called.
                    If lClientsFromOpenSpaceCount > 0 Then

                        For lCounter As Long = 0 To lClientsFromOpenSpaceCount - 1
                            iClientInfo = lClientsOnOpenspace.Item(CInt(lCounter))

                            'We have a client detail record get the detail...

                            If lClientsOnPMOpenspace IsNot Nothing AndAlso lClientsOnPMOpenspace.Count > 0 Then
                                ' Matches the local GUID against OpenSpace's
                                ' ClientCompanyIdentifier and takes the first match. When the
                                ' local list is empty this is skipped, and lClientDetail must
                                ' already be Nothing. The add branch resets it for that reason.
                                lClientDetail = lClientsOnPMOpenspace.Find(Function(x) x.ClientCompanyGUID = iClientInfo.ClientCompanyIdentifier)

                            End If


                            'At this point lClientDetail contains either a reference to an existing client on our store
                            'or we have to add it.
                            If lClientDetail Is Nothing Then
                                'We have to add a client.
                                'source data for the fields can be found in the clientDetails object type with the following fields
                                '
                                '	ClientCompanyIdentifier (Long)
                                '	eApprovalClientConsentGiven (Boolean)
                                '	ClientName (String)
                                '	BrarozoClientType (Long)
                                '	BrarozoInternalId (Long)
                                '	BrarozoVisibleId (String),

                                lClientDetail = New clsClientDetail
                                With lClientDetail
                                    '	ClientCompanyIdentifier (Long)
                                    .ClientCompanyGUID = iClientInfo.ClientCompanyIdentifier
                                    ' ClientID and BRAROZOVisibleID both take BrarozoVisibleId.
                                    .ClientID = iClientInfo.BrarozoVisibleId
                                    '	eApprovalClientConsentGiven (Boolean)
                                    .ClientConsentGiven = iClientInfo.eApprovalClientConsentGiven
                                    '	BrarozoClientType (Long)
                                    .BRAROZOClientType = iClientInfo.BrarozoClientType
                                    '	BrarozoInternalId (Long)
                                    .BRAROZOInternalID = iClientInfo.BrarozoInternalId
                                    '	BrarozoVisibleId (String)
                                    .BRAROZOVisibleID = iClientInfo.BrarozoVisibleId

                                    ' The username and the display name both come from ClientName.
                                    .OpenspaceUsername = iClientInfo.ClientName
                                    .Name = iClientInfo.ClientName
                                    .Status = iClientInfo.ClientStatus

                                    'Only mark the client as active on OpenSpace when KOSDebugActive is set.
                                    If lDebugActive = True Then
                                        ' With the setting off, a new record keeps whatever
                                        ' ActiveOnOpenSpace value clsClientDetail starts with.
                                        .ActiveOnOpenSpace = True
                                    End If

                                    'Save the new Client to the PM store
                                    .Save()

                                End With

                                'Reset to Nothing ready to move onto the next client.
                                lClientDetail = Nothing
                            Else
                                ' A matched record whose RefNo is 0 is neither updated nor saved.
                                ' Otherwise only consent, status and the active flag are
                                ' refreshed. The stored name, IDs and type are left as they are.
                                If lClientDetail.RefNo <> 0 Then

                                    'Otherwise we have a client...we need to check the current values against the brarozo info.

                                    'We already have a client so update this one. -check file Details (eApprovalClientConsentGiven etc)
                                    '	eApprovalClientConsentGiven (Boolean)
                                    lClientDetail.ClientConsentGiven = iClientInfo.eApprovalClientConsentGiven
                                    lClientDetail.Status = iClientInfo.ClientStatus

                                    'Only mark the client as active on OpenSpace when KOSDebugActive is set.
                                    If lDebugActive = True Then
                                        lClientDetail.ActiveOnOpenSpace = True
                                    End If

                                    ' Each client is saved on its own. A failure on a later client
                                    ' does not undo the earlier saves.
                                    lClientDetail.Save()
                                End If

                            End If

                        Next

                    End If

                End If


            End If

        Catch lEx As System.Exception
            ' Covers the reset loop and the add/update loop together, under code 3021.
            SyncClientLists = False
            pErrored = True
            clsFaultAndExceptionManager.ExceptionHandler(lEx, 3021, pSilent)
        Finally
            lClientsOnPMOpenspace = Nothing
            lClientsOnOpenspace = Nothing
            lClientDetail = Nothing
            iClientInfo = Nothing

        End Try


    End Function


    ''' <summary>
    ''' Get a list of all the client detail objects held in the local PM store and put in a list.
    ''' </summary>
    ''' <param name="pErrored">ByRef variable that, on exit, will be true if an error occured, otherwise false.</param>
    ''' <returns>Returns a list of objects;  Nothing on error.</returns>
    Public Shared Function GetPMOpenspaceClientDetails(ByRef pErrored As Boolean, _
                                                       ByVal pSilent As Boolean, _
                                                       ByVal OnlyActive As Boolean) As List(Of clsClientDetail)

        ' Returns an empty list when the table has no rows, and Nothing only when an exception is
        ' thrown. pErrored is set True on failure and is never set False.
        Dim lDT As DataTable = Nothing
        Dim lClientCount As Long
        Dim lClientDetail As clsClientDetail = Nothing
        Dim lQuery As String
        Try
            'Instantiate the return list.
            GetPMOpenspaceClientDetails = New List(Of clsClientDetail)

            'Get a list of all OpenSpaceClientDetail records.
            lQuery = "SELECT * FROM OpenspaceClientDetail "

            ' The Active filter applies only when KOSDebugActive is on and OnlyActive is True. In
            ' every other case all rows come back, whatever OnlyActive says.
            If CBool(GetSetting("CM+", "Controls", "KOSDebugActive", "0")) = True Then
                'We only want the approved items.
                If OnlyActive = True Then
                    ' The base query ends in a space, so this clause can be appended directly.
                    lQuery = lQuery & "WHERE Active <> 0 AND Active Is Not Null"
                End If

            End If

            lDT = ExecDataTable(lQuery)

            If lDT IsNot Nothing Then
                lClientCount = lDT.Rows.Count

                If lClientCount > 0 Then
                    For i As Long = 0 To lClientCount - 1
                        'For each row instantiate a new client detail object and add to the list
                        lClientDetail = New clsClientDetail(lDT.Rows(CInt(i)), 0)
                        GetPMOpenspaceClientDetails.Add(lClientDetail)
                        lClientDetail = Nothing
                    Next
                End If

            End If



        Catch lEx As System.Exception
            ' Any rows already read are dropped, and the caller receives Nothing.
            GetPMOpenspaceClientDetails = Nothing
            pErrored = True
            clsFaultAndExceptionManager.ExceptionHandler(lEx, 3011, pSilent)
        Finally
            lDT = Nothing

        End Try

    End Function

    ''' <summary>
    ''' Check whether we already have a record for the client in our database. Always returns False.
    ''' </summary>
    ''' <returns>True if we have the user already stored locally</returns>
    Public Shared Function ClientExistsInClientStore(ByVal pRepID As String) As Boolean
        Return False

    End Function



End Class
