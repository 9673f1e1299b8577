' Keeps identifiers consistent across the client-management database when a client ID, a client's
' GUID-linked name, a user code, a user name or a link description changes. Most routines run a
' fixed series of parameterised UPDATE statements through the imported Dac calls in a set order:
' BeginTrans, then ExecNonQueryParamWithTrans for each table, then CommitTrans, with RollbackTrans
' and a rethrow on any exception, so the whole series lands together or not at all.
' GuidUpdateParams builds the parameter arrays for both GUID routines. UpdateLinkDescriptions
' finds matching link pairs and passes each pair to UpdateTheLink, which opens its own
' transaction.
Imports System.Collections.Generic
Imports System.Data.Common
Imports ClientManager_DAL.clsDictionary
Imports DAC_DAL
Imports DAC_DAL.Dac

''' <summary>
''' Holds only Shared members. The open transaction is not passed between calls; it is held inside
''' Dac, so each Exec call depends on a preceding BeginTrans.
''' </summary>
Public Class clsReflection

    ''' <summary>
    ''' Renames a client ID in Billing, Communications, LinkManagement and TimesheetBuildup, and
    ''' optionally in the client's own CLIENTSTORE row. It returns the CommitTrans result, or False
    ''' when nothing was attempted.
    ''' </summary>
    Public Shared Function Update_ClientID(ByVal ClientRefNo As Long, ByVal NewClientID As String, ByVal OldClientID As String, Optional ByVal UpdateMainClientID As Boolean = False, Optional ByVal NewStatus As String = "") As Boolean
        Update_ClientID = False

        ' Requires a positive reference number. A value of 0 or less returns False without
        ' touching the database.
        If (ClientRefNo > 0&) = False Then Exit Function

        ' The work runs when the two IDs differ or the old ID is empty. For example, old "A1" and
        ' new "A1" skips everything and returns False, while old "" goes ahead. Unlike
        ' Update_UserCode, this comparison is case-sensitive and does not trim.
        If ((NewClientID = OldClientID) = False) Or (String.IsNullOrEmpty(OldClientID) = True) Then
            Dim sSQL As String
            ' In VB the array bound is the last index, so params(1) holds two parameters and
            ' params2(2) through params4(2) hold three. Each statement gets its own array.
            Dim params(1) As DbParameter
            Dim params2(2) As DbParameter
            Dim params3(2) As DbParameter
            Dim params4(2) As DbParameter

            Try
                ' If BeginTrans returns False, none of the updates run and the function keeps its
                ' initial False.
                If BeginTrans Then
                    ' Billing rows are matched on the old ID alone, with no ClientRefNo filter, so
                    ' every Billing row carrying that ID is moved.
                    sSQL = "UPDATE Billing SET ClientID = @NewID WHERE ClientID = @OldID"
                    params(0) = Parameter("@NewID", NewClientID)
                    params(1) = Parameter("@OldID", OldClientID)
                    ExecNonQueryParamWithTrans(sSQL, params)

                    sSQL = "UPDATE Communications SET Client = @NewID WHERE Client = @Old AND ClientNo = @RefNo"
                    params2(0) = Parameter("@NewID", NewClientID)
                    params2(1) = Parameter("@OldID", OldClientID)
                    params2(2) = Parameter("@RefNo", ClientRefNo)
                    ExecNonQueryParamWithTrans(sSQL, params2)

                    ' LinkManagement and TimesheetBuildup are narrowed by ClientNo, so rows with
                    ' the same old ID under another client reference keep it.
                    sSQL = "UPDATE LinkManagement SET ClientID = @NewID WHERE ClientID = @OldID AND ClientNo = @RefNo"
                    params3(0) = Parameter("@NewID", NewClientID)
                    params3(1) = Parameter("@OldID", OldClientID)
                    params3(2) = Parameter("@RefNo", ClientRefNo)
                    ExecNonQueryParamWithTrans(sSQL, params3)

                    sSQL = "UPDATE TimesheetBuildup SET ClientID = @NewID where ClientID = @OldID AND ClientNo = @RefNo"
                    params4(0) = Parameter("@NewID", NewClientID)
                    params4(1) = Parameter("@OldID", OldClientID)
                    params4(2) = Parameter("@RefNo", ClientRefNo)
                    ExecNonQueryParamWithTrans(sSQL, params4)

                    ' The CLIENTSTORE row is keyed by RefNo, not by the old ID. It is changed only
                    ' on request, and its Status is overwritten as well when NewStatus is
                    ' non-empty.
                    If UpdateMainClientID Then
                        If String.IsNullOrEmpty(NewStatus) = False Then
                            Dim params5(2) As DbParameter
                            params5(0) = Parameter("@ClientID", NewClientID)
                            params5(1) = Parameter("@Status", NewStatus)
                            params5(2) = Parameter("@RefNo", ClientRefNo)
                            sSQL = "UPDATE CLIENTSTORE SET ClientID = @ClientID, [Status] = @Status WHERE RefNo = @RefNo"
                            ExecNonQueryParamWithTrans(sSQL, params5)
                        Else
                            Dim params5(1) As DbParameter
                            params5(0) = Parameter("@ClientID", NewClientID)
                            params5(1) = Parameter("@RefNo", ClientRefNo)
                            sSQL = "UPDATE CLIENTSTORE SET ClientID = @ClientID WHERE RefNo = @RefNo"
                            ExecNonQueryParamWithTrans(sSQL, params5)
                        End If
                    End If

                    ' Commit happens only after every statement succeeded, and the function
                    ' reports whatever CommitTrans returns.
                    Update_ClientID = CommitTrans()
                End If
            Catch ex As Exception
                ' The rollback undoes every statement run so far in this call. A bare Throw then
                ' passes the original exception on with its stack trace intact.
                RollbackTrans()
                Throw
            End Try
        End If
    End Function

    Public Shared Function UpdateDatesInFixedDeadlines(ByVal pClientRefNo As Long, ByVal pDateFieldName As String, ByVal pDateValue As Date) As Boolean
        UpdateDatesInFixedDeadlines = False
    End Function

    ''' <summary>
    ''' Sets column pIDNAME to pID in a list of tables, for rows whose service GUID columns match
    ''' the given GUIDs. It then sets pADDIDNAME in Linkmanagement rows whose associate GUID columns
    ''' match the same values. A GUID argument equal to "N/A" is left out of the filter. No GUID
    ''' argument may be Nothing, because Equals is called on each one.
    ''' </summary>
    Shared Sub UpdateTablesContainingGUIDs(ByVal pID As String, ByVal pADDIDNAME As String, ByVal pIDNAME As String, ByVal pGUIDTax As String, ByVal pGUIDAP As String, ByVal pGUIDCT As String, ByVal pGUIDPayroll As String, ByVal pGUIDTRUSTS As String, ByVal pGUIDP11d As String, ByVal pSelectRefno As String)
        Dim pWHERE As String = String.Empty
        Dim pWHEREADD As String = String.Empty
        Dim pFlag As Boolean = False
        ' pValues holds the filter values in placeholder order. The value at position n is bound
        ' to @Pn by GuidUpdateParams.
        Dim pValues As New List(Of String)
        ''update assosicated names

        If Not pGUIDTax.Equals("N/A") Then
            pFlag = True
            ' The placeholder index is read from pValues.Count before Add, so the name and the
            ' list position always agree. For example, with Tax "N/A", P11d "x" and CT "y", pWHERE
            ' becomes "GUIDP11D = @P0 AND GUIDCT = @P1" and pValues becomes [x, y].
            pWHERE = pWHERE + "GUIDTAX = @P" & pValues.Count
            pWHEREADD = pWHEREADD + "GUIDASSTAX = @P" & pValues.Count
            pValues.Add(pGUIDTax)
        End If

        If Not pGUIDP11d.Equals("N/A") Then
            ' pFlag records that a condition is already in place, so " AND " is inserted only
            ' between conditions and never before the first one.
            If pFlag Then
                pWHERE = pWHERE + " AND "
                pWHEREADD = pWHEREADD + " AND "
            End If
            pFlag = True
            pWHERE = pWHERE + "GUIDP11D = @P" & pValues.Count
            pWHEREADD = pWHEREADD + "GUIDASSP11D = @P" & pValues.Count
            pValues.Add(pGUIDP11d)
        End If

        If Not pGUIDCT.Equals("N/A") Then
            If pFlag Then
                pWHERE = pWHERE + " AND "
                pWHEREADD = pWHEREADD + " AND "
            End If
            pFlag = True
            pWHERE = pWHERE + "GUIDCT = @P" & pValues.Count
            pWHEREADD = pWHEREADD + "GUIDASSCT = @P" & pValues.Count
            pValues.Add(pGUIDCT)
        End If

        If Not pGUIDAP.Equals("N/A") Then
            If pFlag Then
                pWHERE = pWHERE + " AND "
                pWHEREADD = pWHEREADD + " AND "
            End If
            pFlag = True
            pWHERE = pWHERE + "GUIDAP = @P" & pValues.Count
            pWHEREADD = pWHEREADD + "GUIDASSAP = @P" & pValues.Count
            pValues.Add(pGUIDAP)
        End If

        If Not pGUIDTRUSTS.Equals("N/A") Then
            If pFlag Then
                pWHERE = pWHERE + " AND "
                pWHEREADD = pWHEREADD + " AND "
            End If
            pFlag = True
            pWHERE = pWHERE + "GUIDTrusts = @P" & pValues.Count
            pWHEREADD = pWHEREADD + "GUIDASSTrusts = @P" & pValues.Count
            pValues.Add(pGUIDTRUSTS)
        End If

        If Not pGUIDPayroll.Equals("N/A") Then
            If pFlag Then
                pWHERE = pWHERE + " AND "
                pWHEREADD = pWHEREADD + " AND "
            End If
            pFlag = True
            pWHERE = pWHERE + " GUIDPAY = @P" & pValues.Count
            pWHEREADD = pWHEREADD + "GUIDASSPAY = @P" & pValues.Count
            pValues.Add(pGUIDPayroll)
        End If

        ' When every GUID is "N/A", the filter falls back to the client reference. Then clientno,
        ' or AssosiateClientID for the associate update, must equal pSelectRefno as @P0.
        If pFlag = False Then
            pWHERE = " clientno = @P" & pValues.Count
            pWHEREADD = " AssosiateClientID = @P" & pValues.Count
            pValues.Add(pSelectRefno)
        End If

        ' pIDNAME and pADDIDNAME go into the SQL text as column names, not as parameters. Each
        ' must name a column that exists in every table updated below.
        pWHERE = "SET " + pIDNAME + " = @ID WHERE " + pWHERE
        ''Some tables may contain parent and assosicate client name
        Dac.BeginTrans()
        Try
            ' GuidUpdateParams is called again for every statement, so no parameter object is
            ' shared between commands.
            Dac.ExecNonQueryParamWithTrans("UPDATE CONTACT " + pWHERE, GuidUpdateParams(pID, pValues))
            Dac.ExecNonQueryParamWithTrans("UPDATE QUICKNOTE " + pWHERE, GuidUpdateParams(pID, pValues))
            Dac.ExecNonQueryParamWithTrans("UPDATE PDFLINK " + pWHERE, GuidUpdateParams(pID, pValues))
            Dac.ExecNonQueryParamWithTrans("UPDATE SERVICES " + pWHERE, GuidUpdateParams(pID, pValues))
            Dac.ExecNonQueryParamWithTrans("UPDATE GROUPS " + pWHERE, GuidUpdateParams(pID, pValues))
            Dac.ExecNonQueryParamWithTrans("UPDATE COMMUNICATIONS " + pWHERE, GuidUpdateParams(pID, pValues))
            Dac.ExecNonQueryParamWithTrans("UPDATE DEADLINES " + pWHERE, GuidUpdateParams(pID, pValues))
            Dac.ExecNonQueryParamWithTrans("UPDATE COMMUNICATIONS " + pWHERE, GuidUpdateParams(pID, pValues))
            Dac.ExecNonQueryParamWithTrans("UPDATE TimeSheetBuildup " + pWHERE, GuidUpdateParams(pID, pValues))
            ' This statement updates Linkmanagement rows on the parent side through pWHERE. The
            ' next one updates the associate side, using pWHEREADD and the associate column
            ' pADDIDNAME. Both bind the same pValues, so the @Pn names line up with either filter.
            Dac.ExecNonQueryParamWithTrans("UPDATE Linkmanagement " + pWHERE, GuidUpdateParams(pID, pValues))
            ''update linkmanagement
            Dac.ExecNonQueryParamWithTrans("UPDATE Linkmanagement SET " + pADDIDNAME + " = @ID WHERE " + pWHEREADD, GuidUpdateParams(pID, pValues))
            ' Commit runs only after all the statements succeed. Any exception rolls back the
            ' whole set and is rethrown to the caller.
            Dac.CommitTrans()
        Catch
            Dac.RollbackTrans()
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same table-by-table rename as UpdateTablesContainingGUIDs inside one transaction,
    ''' with rows selected by client reference number.
    ''' </summary>
    Shared Sub UpdateTablesContainingGUIDs_2(ByVal pID As String, ByVal pADDIDNAME As String, ByVal pIDNAME As String, ByVal pGUIDTax As String, ByVal pGUIDAP As String, ByVal pGUIDCT As String, ByVal pGUIDPayroll As String, ByVal pGUIDTRUSTS As String, ByVal pGUIDP11d As String, ByVal pSelectRefno As String)
        Dim pWHERE As String = String.Empty
        Dim pWHEREADD As String = String.Empty
        ''update assosicated names

        pWHERE = pWHERE + "GUIDTAX = '" & pGUIDTax & "'"
        pWHEREADD = pWHEREADD + "GUIDASSTAX = '" & pGUIDTax & "'"
        pWHERE = pWHERE + " AND "
        pWHEREADD = pWHEREADD + " AND "
        pWHERE = pWHERE + "GUIDP11D ='" & pGUIDP11d & "'"
        pWHEREADD = pWHEREADD + "GUIDASSP11D ='" & pGUIDP11d & "'"
        pWHERE = pWHERE + " AND "
        pWHEREADD = pWHEREADD + " AND "
        pWHERE = pWHERE + "GUIDCT ='" & pGUIDCT & "'"
        pWHEREADD = pWHEREADD + "GUIDASSCT ='" & pGUIDCT & "'"
        pWHERE = pWHERE + " AND "
        pWHEREADD = pWHEREADD + " AND "
        pWHERE = pWHERE + "GUIDAP = '" & pGUIDAP & "'"
        pWHEREADD = pWHEREADD + "GUIDASSAP = '" & pGUIDAP & "'"
        pWHERE = pWHERE + " AND "
        pWHEREADD = pWHEREADD + " AND "
        pWHERE = pWHERE + "GUIDTrusts = '" & pGUIDTRUSTS & "'"
        pWHEREADD = pWHEREADD + "GUIDASSTrusts = '" & pGUIDTRUSTS & "'"
        pWHERE = pWHERE + " AND "
        pWHEREADD = pWHEREADD + " AND "
        pWHERE = pWHERE + " GUIDPAY = '" & pGUIDPayroll & "'"
        pWHEREADD = pWHEREADD + "GUIDASSPAY = '" & pGUIDPayroll & "'"

        Dim pValues As New List(Of String)
        ' The filter sent to the database matches clientno, or AssosiateClientID for the associate
        ' update, against pSelectRefno, which is bound as the only value @P0.
        pWHERE = " clientno = @P0"
        pWHEREADD = " AssosiateClientID = @P0"
        pValues.Add(pSelectRefno)


        pWHERE = "SET " + pIDNAME + " = @ID WHERE " + pWHERE
        ''Some tables may contain parent and assosicate client name
        Dac.BeginTrans()
        Try
            Dac.ExecNonQueryParamWithTrans("UPDATE CONTACT " + pWHERE, GuidUpdateParams(pID, pValues))
            Dac.ExecNonQueryParamWithTrans("UPDATE QUICKNOTE " + pWHERE, GuidUpdateParams(pID, pValues))
            Dac.ExecNonQueryParamWithTrans("UPDATE PDFLINK " + pWHERE, GuidUpdateParams(pID, pValues))
            Dac.ExecNonQueryParamWithTrans("UPDATE SERVICES " + pWHERE, GuidUpdateParams(pID, pValues))
            Dac.ExecNonQueryParamWithTrans("UPDATE GROUPS " + pWHERE, GuidUpdateParams(pID, pValues))
            Dac.ExecNonQueryParamWithTrans("UPDATE COMMUNICATIONS " + pWHERE, GuidUpdateParams(pID, pValues))
            Dac.ExecNonQueryParamWithTrans("UPDATE DEADLINES " + pWHERE, GuidUpdateParams(pID, pValues))
            Dac.ExecNonQueryParamWithTrans("UPDATE COMMUNICATIONS " + pWHERE, GuidUpdateParams(pID, pValues))
            Dac.ExecNonQueryParamWithTrans("UPDATE TimeSheetBuildup " + pWHERE, GuidUpdateParams(pID, pValues))
            Dac.ExecNonQueryParamWithTrans("UPDATE Linkmanagement " + pWHERE, GuidUpdateParams(pID, pValues))
            ''update linkmanagement
            Dac.ExecNonQueryParamWithTrans("UPDATE Linkmanagement SET " + pADDIDNAME + " = @ID WHERE " + pWHEREADD, GuidUpdateParams(pID, pValues))
            Dac.CommitTrans()
        Catch
            Dac.RollbackTrans()
            Throw
        End Try

    End Sub

    Private Shared Function GuidUpdateParams(ByVal pID As String, ByVal pValues As List(Of String)) As DbParameter()
        Dim params(pValues.Count) As DbParameter
        params(0) = Parameter("@ID", pID)
        For i As Integer = 0 To pValues.Count - 1
            params(i + 1) = Parameter("@P" & i, pValues(i))
        Next
        Return params
    End Function

    ''' <summary>
    ''' Sets a single field in one table for the row whose reference column equals iRefValue. It
    ''' runs outside any transaction, through ExecNonQueryParam. The table and column names are
    ''' joined into the SQL text, while the value and the reference number are passed as parameters.
    ''' </summary>
    Shared Sub UpdateTableDateField(ByVal sTableName As String, ByVal sFieldName As String, ByVal sRefFieldName As String, ByVal sValue As String, ByVal iRefValue As Integer)
        Dim params(1) As DbParameter

        ' Both the value and the reference number go through NzString with an empty-string default
        ' before binding, so the reference number is sent as text.
        params(0) = Parameter("@UVAL", NzString(sValue, ""))
        params(1) = Parameter("@REFNO", NzString(iRefValue, ""))

        Dim sSQL As String = "UPDATE " + sTableName + " SET " + sFieldName + " = @UVAL WHERE " + sRefFieldName + " =  @REFNO"

        Try
            ExecNonQueryParam(sSQL, params)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#Region "Modifying Users Data Areas"

    '' NOTE: When we modify UserCode and UserName we need to update the associated tables.
    ''Just in case the Code and Name have been used in the system prior to this modification.

#Region "SysUSer"
    ''' <summary>
    ''' Moves every stored reference from an old user code to a new one inside a single transaction.
    ''' It returns the CommitTrans result, or False when the codes match or the transaction could
    ''' not start.
    ''' </summary>
    Public Shared Function Update_UserCode(ByVal NewUserCode As String, ByVal OldUserCode As String, Optional ByVal Replacement As Boolean = False) As Boolean
        Update_UserCode = False

        ' The codes are compared lowercased and trimmed. For example, "ab " and "AB" count as the
        ' same code, so the function returns False without changes. Passing Nothing for either
        ' code throws.
        If NewUserCode.ToLower.Trim = OldUserCode.ToLower.Trim Then Exit Function

        Dim sSQL As String
        Dim params1(1) As DbParameter
        Dim params2(1) As DbParameter
        Dim params3(1) As DbParameter
        Dim params4(1) As DbParameter
        Dim params5(1) As DbParameter
        Dim params6(1) As DbParameter
        Dim params7(1) As DbParameter

        Dim params8(1) As DbParameter
        Dim params9(1) As DbParameter
        Dim params10(1) As DbParameter
        Dim params11(1) As DbParameter

        Try
            ' If BeginTrans returns False, no update runs and the function stays False.
            If BeginTrans = True Then

                'Update Client Store Change Manager
                sSQL = "UPDATE ClientStore SET ASSIGNEDTO = @NewCode WHERE ASSIGNEDTO = @OldCode"
                params1(0) = Parameter("@NewCode", NewUserCode)
                params1(1) = Parameter("@OldCode", OldUserCode)
                ExecNonQueryParamWithTrans(sSQL, params1)


                'Update Identity for Communications
                sSQL = "UPDATE COMMUNICATIONS SET STAFF = @NewCode WHERE STAFF = @OldCode"
                params2(0) = Parameter("@NewCode", NewUserCode)
                params2(1) = Parameter("@OldCode", OldUserCode)
                ExecNonQueryParamWithTrans(sSQL, params2)


                'Update Manage Users (Allowed + SearchStaff)
                sSQL = "UPDATE SYS_USER SET searchstaff = @NewCode WHERE searchstaff = @OldCode"
                params3(0) = Parameter("@NewCode", NewUserCode)
                params3(1) = Parameter("@OldCode", OldUserCode)
                ExecNonQueryParamWithTrans(sSQL, params3)

                ' With Replacement set, only assignments, communications, search staff, timesheets
                ' and the Openspace log move to the new code. The SYS_USER Staff value, UserRates
                ' and the diary permission rows stay on the old code.
                If Replacement = False Then
                    sSQL = "UPDATE SYS_USER SET Staff = @NewCode WHERE Staff = @OldCode"
                    params4(0) = Parameter("@NewCode", NewUserCode)
                    params4(1) = Parameter("@OldCode", OldUserCode)
                    ExecNonQueryParamWithTrans(sSQL, params4)

                    ' update For billing User
                    sSQL = "UPDATE UserRates SET Code = @NewCode WHERE Code = @OldCode"
                    params5(0) = Parameter("@NewCode", NewUserCode)
                    params5(1) = Parameter("@OldCode", OldUserCode)
                    ExecNonQueryParamWithTrans(sSQL, params5)

                    ' update for user code for diary
                    sSQL = "UPDATE [AllowedUser] SET Code = @NewCode WHERE Code = @OldCode"
                    params6(0) = Parameter("@NewCode", NewUserCode)
                    params6(1) = Parameter("@OldCode", OldUserCode)
                    ExecNonQueryParamWithTrans(sSQL, params6)

                    ' update  for Allowed User
                    sSQL = "UPDATE [AllowedUser] SET [AllowedUsers] = @NewCode WHERE [AllowedUsers] = @OldCode"
                    params7(0) = Parameter("@NewCode", NewUserCode)
                    params7(1) = Parameter("@OldCode", OldUserCode)
                    ExecNonQueryParamWithTrans(sSQL, params7)

                    ' update for owner code for diary

                    sSQL = "UPDATE AllowedDiary SET OwnerCode = @NewCode WHERE OwnerCode = @OldCode"
                    params8(0) = Parameter("@NewCode", NewUserCode)
                    params8(1) = Parameter("@OldCode", OldUserCode)
                    ExecNonQueryParamWithTrans(sSQL, params8)

                    ' update for allowed code  for diary

                    sSQL = "UPDATE AllowedDiary SET AllowedCode = @NewCode WHERE AllowedCode = @OldCode"
                    params9(0) = Parameter("@NewCode", NewUserCode)
                    params9(1) = Parameter("@OldCode", OldUserCode)
                    ExecNonQueryParamWithTrans(sSQL, params9)

                End If


                'update Linked to Timesheet Table

                sSQL = "UPDATE TimesheetBuildup SET Staff = @NewCode WHERE Staff = @OldCode"
                params11(0) = Parameter("@NewCode", NewUserCode)
                params11(1) = Parameter("@OldCode", OldUserCode)
                ExecNonQueryParamWithTrans(sSQL, params11)

                '' update Opensapce Lock
                Dim objReg As New ClsRegistration
                Call objReg.GetRegistrationPeriod(28)

                ' OpenspaceLog is updated only when the registration object reports Active after
                ' the GetRegistrationPeriod(28) call. Otherwise that table keeps the old code.
                If objReg.Active = True Then
                    sSQL = "UPDATE OpenspaceLog SET Staff = @NewCode WHERE Staff = @OldCode"
                    params10(0) = Parameter("@NewCode", NewUserCode)
                    params10(1) = Parameter("@OldCode", OldUserCode)
                    ExecNonQueryParamWithTrans(sSQL, params10)
                End If

                ' Commit follows every applicable statement, and any exception on the way rolls
                ' all of them back and is rethrown.
                Update_UserCode = CommitTrans()
            End If
        Catch ex As Exception
            RollbackTrans()
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Moves stored references from an old user name to a new one, following the same transaction
    ''' pattern and Replacement rule as Update_UserCode.
    ''' </summary>
    Public Shared Function Update_UserName(ByVal NewUserName As String, ByVal OldUserName As String, Optional ByVal Replacement As Boolean = False) As Boolean
        Update_UserName = False

        ' The names are compared lowercased and trimmed, so names differing only in case or outer
        ' spaces return False with no updates.
        If NewUserName.ToLower.Trim = OldUserName.ToLower.Trim Then Exit Function

        Dim sSQL As String
        Dim Params(2) As DbParameter

        Dim params1(1) As DbParameter
        Dim params2(1) As DbParameter
        Dim params3(1) As DbParameter
        Dim params4(1) As DbParameter
        Dim params5(1) As DbParameter

        Try
            If BeginTrans = True Then

                'Deadlines
                sSQL = "UPDATE DEADLINES SET [TimeStamp] = @NW, Staff = @NewName WHERE Staff = @OldName"
                ' Each deadline that is moved also gets its TimeStamp set to the current local
                ' time, passed as text in yyyy-MM-dd HH:mm:ss form.
                Params(0) = Parameter("@NW", Format(Now, "yyyy-MM-dd HH:mm:ss"))
                Params(1) = Parameter("@NewName", NewUserName)
                Params(2) = Parameter("@OldName", OldUserName)
                ExecNonQueryParamWithTrans(sSQL, Params)

                'JobStages
                sSQL = "UPDATE JobStages SET Staff = @NewName WHERE Staff = @OldName"
                params1(0) = Parameter("@NewName", NewUserName)
                params1(1) = Parameter("@OldName", OldUserName)
                ExecNonQueryParamWithTrans(sSQL, params1)

                ' DefaultDeadline
                sSQL = "UPDATE DefaultDeadline SET Staff = @NewName WHERE Staff = @OldName"
                params2(0) = Parameter("@NewName", NewUserName)
                params2(1) = Parameter("@OldName", OldUserName)
                ExecNonQueryParamWithTrans(sSQL, params2)

                ' With Replacement set, the SYS_USER name and the allowed-user and diary names are
                ' left alone. Only deadlines, job stages and default deadlines are reassigned.
                If Replacement = False Then


                    'SysUser
                    sSQL = "UPDATE SYS_USER SET Name = @NewName WHERE Name = @OldName"
                    params3(0) = Parameter("@NewName", NewUserName)
                    params3(1) = Parameter("@OldName", OldUserName)
                    ExecNonQueryParamWithTrans(sSQL, params3)

                    'update AllowedName linked for allowed user details
                    sSQL = "UPDATE [AllowedUser] SET AllowedName = @NewName WHERE AllowedName = @OldName"
                    params4(0) = Parameter("@NewName", NewUserName)
                    params4(1) = Parameter("@OldName", OldUserName)
                    ExecNonQueryParamWithTrans(sSQL, params4)

                    'update Allowed Name for diary
                    sSQL = "UPDATE AllowedDiary SET AllowedName = @NewName WHERE AllowedName = @OldName"

                    params5(0) = Parameter("@NewName", NewUserName)
                    params5(1) = Parameter("@OldName", OldUserName)
                    ExecNonQueryParamWithTrans(sSQL, params5)

                End If

                ' The result is the CommitTrans return value. A rollback and rethrow replace it on
                ' any exception.
                Update_UserName = CommitTrans()
            End If
        Catch ex As Exception
            RollbackTrans()
            Throw
        End Try
    End Function

#End Region

#End Region

    ''' <summary>
    ''' Renames both descriptions of every link pair whose left and right descriptions match the old
    ''' pair. It returns True only when at least one pair was found.
    ''' </summary>
    Shared Function UpdateLinkDescriptions(ByVal OldLeftSideDescription As String, OldRightSideDescription As String, ByVal NewLeftSideDescription As String, ByVal NewRightSideDescription As String) As Boolean
        UpdateLinkDescriptions = False

        Dim sSQL As String = String.Empty

        Dim sqlParams(1) As DbParameter
        Dim LinksFound As DataTable
        Dim LeftRefNo As Long = 0
        Dim RightRefNo As Long = 0

        Try
            ' Linkmanagement is joined to itself. LM is the right-side row, and its link_ref_id
            ' points at LM2, the left-side row. Both clients must exist in CLIENTSTORE, so links
            ' to a missing client are not returned.
            sSQL = "SELECT LM.Refno AS RRefNo, LM2.Refno AS LRefno " & _
                    "FROM ((Linkmanagement AS LM INNER JOIN Linkmanagement AS LM2 ON LM.link_ref_id = LM2.Refno) " & _
                    "INNER JOIN CLIENTSTORE ON LM.ClientNo = CLIENTSTORE.Refno) INNER JOIN CLIENTSTORE AS CLIENTSTORE_1 ON LM.AssosiateClientID = CLIENTSTORE_1.Refno " & _
                    "WHERE (((LM2.DescriptionofAss)=@LeftDesc) AND ((LM.DescriptionofAss)=@RightDesc))"

            sqlParams(0) = Parameter("@LeftDesc", OldLeftSideDescription)
            sqlParams(1) = Parameter("@RightDesc", OldRightSideDescription)

            LinksFound = ExecuteDataTable(sSQL, sqlParams)

            ' With no matching pairs, the function returns False and writes nothing.
            If LinksFound Is Nothing = False Then
                If LinksFound.Rows.Count > 0 Then
                    For Each drRow As DataRow In LinksFound.Rows
                        ' The alias LRefno is read as "LRefNo", which works because DataTable
                        ' column lookup ignores case. NzLong supplies 0 as the default value.
                        LeftRefNo = NzLong(drRow.Item("LRefNo"), 0)
                        RightRefNo = NzLong(drRow.Item("RRefNo"), 0)

                        ' Each pair is committed in its own transaction. If a later pair fails,
                        ' the earlier pairs stay renamed and the exception is rethrown.
                        UpdateTheLink(LeftRefNo, NewLeftSideDescription, RightRefNo, NewRightSideDescription)
                    Next
                    UpdateLinkDescriptions = True
                End If
            End If

        Catch ex As Exception
            Throw
        Finally
            If (LinksFound Is Nothing = False) Then
                LinksFound = Nothing
            End If
        End Try
    End Function

    ''' <summary>
    ''' Writes the new description to both rows of one link pair inside a single transaction, so the
    ''' two sides change together or not at all.
    ''' </summary>
    Private Shared Function UpdateTheLink(ByVal LeftRefno As Long, NewLeftDescription As String, ByVal RightRefNo As Long, ByVal NewRightDescription As String) As Boolean
        UpdateTheLink = False

        Dim sSQL As String
        Dim sqlParam(1) As DbParameter
        Dim sqlParam2(1) As DbParameter

        Try
            ' One SQL text serves both rows, with a different parameter array for the left and the
            ' right side.
            sSQL = "UPDATE Linkmanagement SET [DescriptionOfAss] = @DOA WHERE Refno = @RefNo"

            sqlParam(0) = Parameter("@DOA", NewLeftDescription)
            sqlParam(1) = Parameter("@Refno", LeftRefno)

            sqlParam2(0) = Parameter("@DOA", NewRightDescription)
            sqlParam2(1) = Parameter("@Refno", RightRefNo)


            ' If BeginTrans returns False, neither row is updated and the result stays False.
            ' Otherwise the result is whatever CommitTrans returns.
            If BeginTrans = True Then
                ExecNonQueryParamWithTrans(sSQL, sqlParam)
                ExecNonQueryParamWithTrans(sSQL, sqlParam2)

                UpdateTheLink = CommitTrans()
            End If
        Catch ex As Exception
            RollbackTrans()
            Throw
        End Try
    End Function

End Class
