' Writes imported client data into the client store table. UpdateFromImportUsingRules looks up the
' stored row by RefNo and builds one parameterised UPDATE. That UPDATE fills blank BName,
' DateOfBirth, NINO and UTR values, corrects a birth date whose day and month are swapped, and
' changes an individual to sole trader; nothing is written when no rule applies.
' InsertPersonCorporate copies a typed CLIENTSTORE row into a single INSERT whose column list and
' VALUES list are built side by side, passing null-flagged optional fields as DBNull. Both methods
' send SQL and parameters through Dac and rethrow any failure.
Imports ClientManager_DAL
Imports System.Text
Imports DAC_DAL
Imports System.Data.Common


Partial Public Class ClientStoreBLL

    ''' <summary>
    ''' Returns True only when an UPDATE was sent. It returns False when ImportRow is Nothing, when
    ''' no stored row has the import's RefNo, or when no rule applied. Stored non-blank values are
    ''' replaced only by the date-swap and TYPE rules below; every other rule only fills gaps.
    ''' </summary>
    Public Function UpdateFromImportUsingRules(ByVal ImportRow As DataRow) As Boolean
        Dim ret As Boolean = False
        Dim SQL As New StringBuilder
        ' Params stays Nothing until the first SET clause is added. Each later block tests it to
        ' decide whether the clause needs a leading comma and whether to start or grow the array.
        Dim Params() As DbParameter
        Try
            If ImportRow IsNot Nothing Then
                ' Only the five columns the rules compare are read. The import row must carry
                ' RefNo, BName, DateOfBirth, NINO, UTR and TYPE columns, or DataRow.Item throws
                ' for the missing name.
                Dim DBRow As DataRow = Dac.ExecuteFirstDataRow("SELECT [BName], [DateOfBirth], [NINO], [UTR], [TYPE] FROM [CLIENTSTORE] WHERE [RefNo] = @RN", New DbParameter() {Dac.Parameter("@RN", ImportRow.Item("RefNo"))})
                If DBRow IsNot Nothing Then
                    SQL.Append("UPDATE [CLIENTSTORE] SET ")
                    ' Blank means empty after trimming, so a stored value of only spaces counts as
                    ' missing. This block always runs first, so it starts the array without
                    ' checking Params.
                    If String.IsNullOrEmpty(NzString(DBRow.Item("BName"), "").Trim) AndAlso Not String.IsNullOrEmpty(NzString(ImportRow("BName"), "").Trim) Then
                        SQL.Append("[BName] = @BN")
                        ReDim Params(0)
                        Params(0) = Dac.Parameter("@BN", CStr(ImportRow("BName")))
                    End If

                    ' A stored date equal to Date.MinValue counts as absent, the same as the
                    ' default handed to NzDate. The date is sent as a yyyy-MM-dd string rather
                    ' than as a Date.
                    If NzDate(DBRow("DateOfBirth"), Date.MinValue) = Date.MinValue AndAlso NzDate(ImportRow("DateOfBirth"), Date.MinValue) <> Date.MinValue Then
                        If Params Is Nothing Then
                            SQL.Append("[DateofBirth] = @DOB")
                            ReDim Params(0)
                            Params(0) = Dac.Parameter("@DOB", Format(CDate(ImportRow.Item("DateOfBirth")), "yyyy-MM-dd"))
                        Else
                            SQL.Append(", [DateofBirth] = @DOB")
                            ' Grows the array by one: with n entries, ReDim Preserve to upper
                            ' bound n gives n+1 slots, so Params.Count - 1 is the new last index.
                            ' For example, after the BName clause Count goes from 1 to 2 and @DOB
                            ' lands at index 1.
                            ReDim Preserve Params(Params.Count)
                            Params(Params.Count - 1) = Dac.Parameter("@DOB", Format(CDate(ImportRow.Item("DateOfBirth")), "yyyy-MM-dd"))
                        End If
                    ElseIf NzDate(DBRow("DateOfBirth"), Date.MinValue) <> Date.MinValue AndAlso NzString(ImportRow("DateOfBirth"), "") <> "" AndAlso CDate(NzString(ImportRow("DateOfBirth"), "")) <> Date.MinValue Then
                        ' Compares the stored date written month-first with the imported date
                        ' written day-first, so it matches when the two dates have day and month
                        ' swapped. For example, stored 3 April 2001 gives 04/03/2001 and imported
                        ' 4 March 2001 gives 04/03/2001, so the stored value becomes 2001-03-04. A
                        ' date whose day equals its month matches itself and is rewritten
                        ' unchanged.
                        If Format(DBRow("DateOfBirth"), "MM/dd/yyyy") = Format(ImportRow("DateofBirth"), "dd/MM/yyyy") Then
                            If Params Is Nothing Then
                                SQL.Append("[DateofBirth] = @DOB")
                                ReDim Params(0)
                                Params(0) = Dac.Parameter("@DOB", Format(CDate(ImportRow.Item("DateOfBirth")), "yyyy-MM-dd"))
                            Else
                                SQL.Append(", [DateofBirth] = @DOB")
                                ReDim Preserve Params(Params.Count)
                                Params(Params.Count - 1) = Dac.Parameter("@DOB", Format(CDate(ImportRow.Item("DateOfBirth")), "yyyy-MM-dd"))
                            End If
                        End If
                    End If

                    ' NINO and UTR follow the same fill-if-blank rule. The parameter gets the raw
                    ' import cell, not the trimmed text used in the test.
                    If String.IsNullOrEmpty(NzString(DBRow("NINO"), "").Trim) AndAlso Not String.IsNullOrEmpty(NzString(ImportRow("NINO"), "").Trim) Then
                        If Params Is Nothing Then
                            SQL.Append("[NINO] = @NI")
                            ReDim Params(0)
                            Params(0) = Dac.Parameter("@NI", ImportRow("NINO"))
                        Else
                            SQL.Append(", [NINO] = @NI")
                            ReDim Preserve Params(Params.Count)
                            Params(Params.Count - 1) = Dac.Parameter("@NI", ImportRow("NINO"))
                        End If
                    End If
                    If String.IsNullOrEmpty(NzString(DBRow("UTR"), "").Trim) AndAlso Not String.IsNullOrEmpty(NzString(ImportRow("UTR"), "").Trim) Then
                        If Params Is Nothing Then
                            SQL.Append("[UTR] = @UR")
                            ReDim Params(0)
                            Params(0) = Dac.Parameter("@UR", ImportRow("UTR"))
                        Else
                            SQL.Append(", [UTR] = @UR")
                            ReDim Preserve Params(Params.Count)
                            Params(Params.Count - 1) = Dac.Parameter("@UR", ImportRow("UTR"))
                        End If
                    End If
                    ' Changes a stored individual only when the import says sole trader (case and
                    ' outer spaces ignored) and also supplies a business name. The value written
                    ' is the import's original TYPE text.
                    If NzString(DBRow("TYPE"), "").ToLower.Trim = "individual" AndAlso NzString(ImportRow("TYPE"), "").ToLower.Trim = "sole trader" AndAlso Not String.IsNullOrEmpty(NzString(ImportRow("BName"), "").Trim) Then
                        If Params Is Nothing Then
                            SQL.Append("[TYPE] = @TP")
                            ReDim Params(0)
                            Params(0) = Dac.Parameter("@TP", ImportRow("TYPE"))
                        Else
                            SQL.Append(", [TYPE] = @TP")
                            ReDim Preserve Params(Params.Count)
                            Params(Params.Count - 1) = Dac.Parameter("@TP", ImportRow("TYPE"))
                        End If
                    End If
                    ' With no SET clause the statement would end at "SET ", so the WHERE clause
                    ' and the call are skipped and ret stays False. @RN is appended after all SET
                    ' parameters.
                    If Params IsNot Nothing Then
                        SQL.Append(" WHERE [RefNo] = @RN")
                        ReDim Preserve Params(Params.Count)
                        Params(Params.Count - 1) = Dac.Parameter("@RN", ImportRow("RefNo"))
                        Dac.ExecNonQueryParam(SQL.ToString, Params)
                        ' True records that the statement ran, not how many rows it changed.
                        ret = True
                    End If
                End If
            End If
        Catch ex As Exception
            ret = False
            ' Failures from the lookup, from CDate or from the UPDATE reach the caller unchanged.
            Throw
        End Try
        Return ret
    End Function
    ''' <summary>
    ''' Inserts one client store row built from a typed CLIENTSTORE row and returns whatever
    ''' ExecNonQueryParam gives back.
    ''' </summary>
    Public Function InsertPersonCorporate(ByVal tbIn As ds_ClientManager.CLIENTSTORERow) As Integer

        ' strSQL collects the column names and strHW the matching placeholders. They are joined
        ' only after the last column, so each column must be appended to both lists in the same
        ' position.
        Dim strSQL As New StringBuilder
        Dim strHW As New StringBuilder
        ' param(33) gives 34 slots, indices 0 to 33, one per column. Adding a column means raising
        ' this bound and using the next index.
        Dim param(33) As DbParameter
        Try
            strSQL.Append("Insert into ClientStore (")
            strHW.Append("(")


            ' REPID through UTYPE, indices 0 to 20, are read straight from the typed row. A
            ' generated typed DataSet property throws when its value is DBNull, so these fields
            ' must be set before calling.
            strSQL.Append("REPID,")
            param(0) = Dac.Parameter("@REPID", tbIn.REPID)
            strHW.Append("@REPID,")

            strSQL.Append("NAME,")
            param(1) = Dac.Parameter("@NAME", tbIn.NAME)
            strHW.Append("@NAME,")

            strSQL.Append("RegisteredNo,")
            param(2) = Dac.Parameter("@RegisteredNo", tbIn.RegisteredNo)
            strHW.Append("@RegisteredNo,")

            strSQL.Append("CosecType,")
            param(3) = Dac.Parameter("@CosecType", tbIn.CosecType)
            strHW.Append("@CosecType,")

            strSQL.Append("[TYPE],")
            param(4) = Dac.Parameter("@CType", tbIn.TYPE)
            strHW.Append("@CTYPE,")

            strSQL.Append("PlaceOfReg,")
            param(5) = Dac.Parameter("@PlaceOfReg", tbIn.PlaceOfReg)
            strHW.Append("@PlaceOfReg,")

            strSQL.Append("GovLaw,")
            param(6) = Dac.Parameter("@GovLaw", tbIn.GovLaw)
            strHW.Append("@GovLaw,")

            strSQL.Append("LegalForm,")
            param(7) = Dac.Parameter("@LegalForm", tbIn.LegalForm)
            strHW.Append("@LegalForm,")

            strSQL.Append("EEA,")
            param(8) = Dac.Parameter("@EEA", tbIn.EEA)
            strHW.Append("@EEA,")

            strSQL.Append("VisibleToClientManager,")
            param(9) = Dac.Parameter("@VisibleToClientManager", tbIn.VisibleToClientManager)
            strHW.Append("@VisibleToClientManager,")

            strSQL.Append("OfficerSurname,")
            param(10) = Dac.Parameter("@OfficerSurname", tbIn.OfficerSurname)
            strHW.Append("@OfficerSurname,")

            strSQL.Append("OfficerForename,")
            param(11) = Dac.Parameter("@OfficerForename", tbIn.OfficerForename)
            strHW.Append("@OfficerForename,")

            strSQL.Append("CLIENTID,")
            param(12) = Dac.Parameter("@CLIENTID", tbIn.CLIENTID)
            strHW.Append("@CLIENTID,")

            strSQL.Append("Auth1_Text,")
            param(13) = Dac.Parameter("@Auth1_Text", tbIn.Auth1_Text)
            strHW.Append("@Auth1_Text,")

            strSQL.Append("Auth2_Text,")
            param(14) = Dac.Parameter("@Auth2_Text", tbIn.Auth2_Text)
            strHW.Append("@Auth2_Text,")

            strSQL.Append("Auth3_Text,")
            param(15) = Dac.Parameter("@Auth3_Text", tbIn.Auth3_Text)
            strHW.Append("@Auth3_Text,")


            strSQL.Append("Auth1_Value,")
            param(16) = Dac.Parameter("@Auth1_Value", tbIn.Auth1_Value)
            strHW.Append("@Auth1_Value,")

            strSQL.Append("Auth2_Value,")
            param(17) = Dac.Parameter("@Auth2_Value", tbIn.Auth2_Value)
            strHW.Append("@Auth2_Value,")

            strSQL.Append("Auth3_Value,")
            param(18) = Dac.Parameter("@Auth3_Value", tbIn.Auth3_Value)
            strHW.Append("@Auth3_Value,")


            strSQL.Append("AssignedTo,")
            param(19) = Dac.Parameter("@ASSIGNED", tbIn.ASSIGNEDTO)
            strHW.Append("@ASSIGNED,")

            strSQL.Append("UType,")
            param(20) = Dac.Parameter("@UTYPE", tbIn.UTYPE)
            strHW.Append("@UTYPE,")


            strSQL.Append("VATNo,")
            ' From VATNo onward each optional field checks its Is...Null flag and passes
            ' DBNull.Value instead. The column is then stored as NULL rather than the typed
            ' property throwing.
            If tbIn.IsVATNoNull Then
                param(21) = Dac.Parameter("@VATNO", DBNull.Value)
            Else
                param(21) = Dac.Parameter("@VATNO", tbIn.VATNo)
            End If
            strHW.Append("@VATNO,")

            strSQL.Append("UTR,")
            If tbIn.IsUTRNull Then
                param(22) = Dac.Parameter("@UTR", DBNull.Value)
            Else
                param(22) = Dac.Parameter("@UTR", tbIn.UTR)
            End If
            strHW.Append("@UTR,")

            strSQL.Append("TaxDistrict,")
            If tbIn.IsTaxDistrictNull Then
                param(23) = Dac.Parameter("@TAXDIST", DBNull.Value)
            Else
                param(23) = Dac.Parameter("@TAXDIST", tbIn.TaxDistrict)
            End If
            strHW.Append("@TAXDIST,")

            strSQL.Append("Contact,")
            If tbIn.IsCONTACTNull Then
                param(24) = Dac.Parameter("@CONTACT", DBNull.Value)
            Else
                param(24) = Dac.Parameter("@CONTACT", tbIn.CONTACT)
            End If
            strHW.Append("@CONTACT,")

            strSQL.Append("Phone,")
            If tbIn.IsPHONENull Then
                param(25) = Dac.Parameter("@PHONE", DBNull.Value)
            Else
                param(25) = Dac.Parameter("@PHONE", tbIn.PHONE)
            End If
            strHW.Append("@PHONE,")

            strSQL.Append("Fax,")
            If tbIn.IsFAXNull Then
                param(26) = Dac.Parameter("@FAX", DBNull.Value)
            Else
                param(26) = Dac.Parameter("@FAX", tbIn.FAX)
            End If
            strHW.Append("@FAX,")

            strSQL.Append("Email,")
            If tbIn.IsEMAILNull Then
                param(27) = Dac.Parameter("@EMAIL", DBNull.Value)
            Else
                param(27) = Dac.Parameter("@EMAIL", tbIn.EMAIL)
            End If
            strHW.Append("@EMAIL,")

            strSQL.Append("Mobile,")
            If tbIn.IsMOBILENull Then
                param(28) = Dac.Parameter("@MOBILE", DBNull.Value)
            Else
                param(28) = Dac.Parameter("@MOBILE", tbIn.MOBILE)
            End If
            strHW.Append("@MOBILE,")

            strSQL.Append("[Description],")
            If tbIn.IsDescriptionNull Then
                param(29) = Dac.Parameter("@Descript", DBNull.Value)
            Else
                param(29) = Dac.Parameter("@Descript", tbIn.Description)
            End If
            strHW.Append("@Descript,")

            strSQL.Append("[OpenspaceUsername], ")
            If tbIn.IsOpenspaceUsernameNull Then
                param(30) = Dac.Parameter("@OSUser", DBNull.Value)
            Else
                param(30) = Dac.Parameter("@OSUser", tbIn.OpenspaceUsername)
            End If
            strHW.Append("@OSUSer, ")


            strSQL.Append("[ClientConsentGiven],")
            If tbIn.IsClientConsentGivenNull Then
                param(31) = Dac.Parameter("@CCG", DBNull.Value)
            Else
                param(31) = Dac.Parameter("@CCG", tbIn.ClientConsentGiven)
            End If
            strHW.Append("@CCG, ")


            strSQL.Append("[ClientCompanyGUID], ")
            If tbIn.IsClientCompanyGUIDNull Then
                param(32) = Dac.Parameter("@OGUID", DBNull.Value)
            Else
                param(32) = Dac.Parameter("@OGUID", tbIn.ClientCompanyGUID)
            End If
            strHW.Append("@OGUID, ")

            ' STATUS is the only entry without a trailing comma. A new column is simplest to
            ' insert before it, so the comma layout of both lists stays valid.
            strSQL.Append("STATUS")
            param(33) = Dac.Parameter("@STATUS", tbIn.STATUS)
            strHW.Append("@STATUS")

            strSQL.Append(")")
            strSQL.Append(" VALUES ")
            strHW.Append(")")
            strSQL.Append(strHW.ToString)

            ' At this point the text reads "Insert into ClientStore (columns) VALUES
            ' (placeholders)", and all 34 parameters are filled.
            Return Dac.ExecNonQueryParam(strSQL.ToString, param)

        Catch ex As Exception
            Throw ex
        End Try

    End Function

End Class
