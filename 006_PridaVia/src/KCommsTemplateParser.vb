Imports DocumentFormat.OpenXml
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Wordprocessing
Imports System.Text.RegularExpressions

Imports System.IO

''' --------------------------------------------------------------------------------------------------
''' <summary>
''' Template Parser compares a table against a list of recognised bookmarks
''' Generates a list of column name/values based on the first row of the table
''' </summary>
''' <remarks></remarks>
''' --------------------------------------------------------------------------------------------------
Public Class KCommsTemplateParser

	Private m_TemplatePath As String = String.Empty
	Private m_SavePath As String = String.Empty
	Private m_DataTable As DataTable

	Private fBookmarks(0 To 23) As String '' Set of text values of bookmarks
	Private fBookMarkValues(0 To 23) As String

	Private m_Company As AEShared.absCompany

	Public Sub New(ByVal pTemplatePath As String, ByVal pSavePath As String, ByVal pDataTable As DataTable, ByVal pCompany As AEShared.absCompany)
		Me.m_TemplatePath = pTemplatePath
		Me.m_SavePath = pSavePath
		Me.m_DataTable = pDataTable
		Me.m_Company = pCompany
	End Sub

	Public Sub setBookmarks()
		Dim pRow As DataRow = Nothing

		Try

			fBookmarks(0) = "EmployeeTitle"
			fBookmarks(1) = "EmployeeForename"
			fBookmarks(2) = "EmployeeSurname"
			fBookmarks(3) = "EmployeeAddress1"
			fBookmarks(4) = "EmployeeAddress2"
			fBookmarks(5) = "EmployeeAddress3"
			fBookmarks(6) = "EmployeeAddress4"
			fBookmarks(7) = "EmployeePostcode"
			fBookmarks(8) = "EmployeeEnrolmentDate"
			fBookmarks(22) = "EmployeeDeferralDate"
			fBookmarks(9) = "EmployerContactTitle"
			fBookmarks(10) = "EmployerContactForename"
			fBookmarks(11) = "EmployerContactSurname"
			fBookmarks(12) = "EmployerAddress1"
			fBookmarks(13) = "EmployerAddress2"
			fBookmarks(14) = "EmployerAddress3"
			fBookmarks(15) = "EmployerAddress4"
			fBookmarks(16) = "EmployerPostcode"
			fBookmarks(17) = "EmployerCompanyName"
			fBookmarks(18) = "PensionProviderName"
			fBookmarks(19) = "DateShort"        '10/04/2007
			fBookmarks(20) = "DateMedium"       '10 Apr 2007
			fBookmarks(21) = "DateLong"         '10 April 2007
			' This later assignment wins, so slot 22 is looked up as AEDeferDate and
			' "EmployeeDeferralDate" is not in the list.
			fBookmarks(22) = "AEDeferDate"
			fBookmarks(23) = "AEStagingDate"

			Dim i As Integer
			For i = 0 To 23
				fBookMarkValues(i) = Nothing
			Next i

			' With no data rows every value stays Nothing, including the employer and date slots.
			If m_DataTable.Rows.Count > 0 Then

				pRow = m_DataTable.Rows(0)

				Dim n As Integer             ' Counter for reading the columns in the data table
				For n = 0 To m_DataTable.Columns.Count - 1
					' Column names are compared in lower case, so only the listed columns that the
					' table actually has are read.
					Select Case m_DataTable.Columns(n).ColumnName.ToLower
						Case "title"
							fBookMarkValues(0) = IIf(pRow("Title").Equals(DBNull.Value), "", pRow("Title"))
						Case "forename"
							fBookMarkValues(1) = IIf(pRow("Forename").Equals(DBNull.Value), "", pRow("Forename"))
						Case "surname"
							fBookMarkValues(2) = IIf(pRow("Surname").Equals(DBNull.Value), "", pRow("Surname"))
						Case "aeassesmentdate"
							fBookMarkValues(8) = IIf(pRow("AEASSESMENTDATE").Equals(DBNull.Value), "", pRow("AEASSESMENTDATE"))
						Case "pensionprovidername"
							fBookMarkValues(18) = IIf(pRow("PensionProviderName").Equals(DBNull.Value), "", pRow("PensionProviderName"))
					End Select
				Next n

				' Non-empty address lines and the postcode are packed upward from slot 3 so the
				' letter has no blank lines. For example, with ADDRESS2 empty, ADDRESS3 goes to
				' slot 4 and the postcode to slot 6.
				Dim member As Integer = 3                   'Start of Address (Line 1 if required).
				If Not String.IsNullOrEmpty(pRow("ADDRESS1").ToString) Then 'This value can be null
					fBookMarkValues(member) = pRow("ADDRESS1")
					member += 1
				End If
				If Not String.IsNullOrEmpty(pRow("ADDRESS2").ToString) Then 'This value can be null
					fBookMarkValues(member) = pRow("ADDRESS2")
					member += 1
				End If
				If Not String.IsNullOrEmpty(pRow("ADDRESS3").ToString) Then 'This value can be null
					fBookMarkValues(member) = pRow("ADDRESS3")
					member += 1
				End If
				If Not String.IsNullOrEmpty(pRow("ADDRESS4").ToString) Then 'This value can be null
					fBookMarkValues(member) = pRow("ADDRESS4")
					member += 1
				End If
				If Not String.IsNullOrEmpty(pRow("postcode").ToString) Then 'This value can be null
					fBookMarkValues(member) = pRow("postcode")
					member += 1
				End If

				For n = member To 7
					fBookMarkValues(n) = ""
				Next n

				fBookMarkValues(9) = m_Company.ContactTitle
				fBookMarkValues(10) = m_Company.ContactForename
				fBookMarkValues(11) = m_Company.ContactSurname
				fBookMarkValues(12) = m_Company.Address1
				fBookMarkValues(13) = m_Company.Address2
				fBookMarkValues(14) = m_Company.Address3
				fBookMarkValues(15) = IIf(String.IsNullOrEmpty(m_Company.Address4), Nothing, m_Company.Address4)
				fBookMarkValues(16) = m_Company.Postcode
				fBookMarkValues(17) = m_Company.CompanyName
				' MMM and MMMM take month names from the current culture, so "10 Apr 2007" and "10
				' April 2007" can differ by locale.
				fBookMarkValues(19) = DateTime.Now.ToString("dd/MM/yyyy")      'Values are SHORT DATE formats
				fBookMarkValues(20) = DateTime.Now.ToString("dd MMM yyyy")      '
				fBookMarkValues(21) = DateTime.Now.ToString("dd MMMM yyyy")     '

				' With no deferral the field prints blank instead of a date.
				If Not m_Company.Defer Then
					fBookMarkValues(22) = ""
				Else
					fBookMarkValues(22) = m_Company.DeferDate
				End If

				fBookMarkValues(23) = m_Company.AEStaging

			End If

		Catch ex As Exception
			Throw New Exception("KCommsTemplateParser : setBookMarks()", ex)
		End Try
	End Sub

	Public Function ProcessBookmarks() As String
		Dim table As New Dictionary(Of String, String)
		Dim returnName As String                    'String Value returned after completion of Process
		Dim ctr As Long = 1
		Dim saveName As String
		Dim newName As String
		Dim FilePtr As Integer
		Dim fName As String
		Dim savePath As String
		Dim pRow As DataRow = Nothing

		Try

			''***********************************************************************************************************
			'' Save the original template to the a document in the user selected save folder based on the template name
			'' for save process.
			''***********************************************************************************************************
			FilePtr = InStrRev(m_TemplatePath, "\")                     'First remove the path to the file.
			fName = Mid(m_TemplatePath, FilePtr + 1, Len(m_TemplatePath))

			' InStr finds the first ".", so "Welcome.v2.docx" gives "Welcome". There is no
			' separator before the surname, so template "Welcome.docx" with Smith, Jo gives
			' "WelcomeSmith_Jo".
			newName = Left(fName, InStr(1, fName, ".") - 1)
			If m_DataTable.Rows.Count > 0 Then
				pRow = m_DataTable.Rows(0)
				newName = newName & (IIf(pRow("Surname").Equals(DBNull.Value), "", pRow("Surname").ToString.Trim) & "_" & IIf(pRow("Forename").Equals(DBNull.Value), "", pRow("Forename").ToString.Trim))
			End If
			' Date and time separators are swapped for "_" so the name is a valid file name, for
			' example "WelcomeSmith_Jo_10_04_2007_14_05(1).docx". The date and time formats follow
			' the current culture.
			saveName = newName & "_" & Replace(Now.ToShortDateString, "/", "_") & "_" & Replace(Now.ToShortTimeString, ":", "_") & "(" & ctr.ToString & ").docx"
			savePath = Me.m_SavePath & "\" & saveName

			''Check if save file exists, and if so increment the control variable until a unique name found
			While System.IO.File.Exists(savePath)
				ctr += 1
				saveName = newName & "_" & Replace(Now.ToShortDateString, "/", "_") & "_" & Replace(Now.ToShortTimeString, ":", "_") & "(" & ctr.ToString & ").docx"
				savePath = Me.m_SavePath & "\" & saveName
			End While
			' File.Copy does not overwrite, which is why a free name must be found first.
			System.IO.File.Copy(m_TemplatePath, savePath)
		Catch ex As Exception
			Throw New Exception("Template Parser : ProcessBookMarks() - Copy Template", ex)
		End Try

		'' Open the document for writIng and fetch the header and body
		Dim docPtr As WordprocessingDocument
		Dim doc As Document
		Dim docBody As Body

		Try
			Dim fn As String = m_TemplatePath

			' The copy is opened for editing, so the template file itself is never changed.
			docPtr = WordprocessingDocument.Open(savePath, True)
			doc = docPtr.MainDocumentPart.Document
			docBody = docPtr.MainDocumentPart.Document.Body
		Catch ex As Exception
			If docPtr IsNot Nothing Then docPtr.Dispose()
			Throw New Exception("TemplateParser : ProcessBookMarks() - Opening Template", ex)
		End Try

		Try
			docPtr.MainDocumentPart.Document.Save()

			''*****************************************************************************************************
			''replace FieldCodes (Legacy bookmarks, if any) with all references within text zones
			''*****************************************************************************************************
			replaceBookmarkFieldsWithValues(docBody)

			docPtr.MainDocumentPart.Document.Save()
			' Close writes the package to disk. The path of the filled copy is returned.
			docPtr.Close()

			returnName = savePath
		Catch ex As Exception
			docPtr.Dispose()
			Throw New Exception("Template Parser : ProcessBookMarks() - Main Process", ex)
		End Try

		Return returnName
	End Function

	Private Function GetFieldName(ByVal pField As Object) As String
		Dim regEx As Regex = Nothing
		Dim pMatch As Match = Nothing
		Dim fName As String = String.Empty
		Dim fInstruction As String = String.Empty

		If (TypeOf pField Is FieldCode) Then
			fInstruction = pField.InnerText
		Else
			If (TypeOf pField Is SimpleField) Then
				Dim fi As OpenXmlAttribute = pField.GetAttribute("instr", "http://schemas.openxmlformats.org/wordprocessingml/2006/main")
				fInstruction = fi.Value
			Else
				Throw New Exception("TemplateParser : GetFieldName() - Unknown Field object")
			End If
		End If

		Try

			' Only the field name after MERGEFIELD is used. The \*, \b and \f switches are matched
			' so they are not read as part of the name. ExplicitCapture keeps the unnamed groups
			' out of the match.
			regEx = New Regex("^[\s]*MERGEFIELD[\s]+(?<name>[#\w]*){1}[\s]*(\\\*[\s]+(?<Format>[\w]*){1})?[\s]*(\\b[\s]+[""]?(?<PreText>[^\\]*){1})?[\s]*(\\f[\s]+[""]?(?<PostText>[^\\]*){1})?", _
									  RegexOptions.IgnorePatternWhitespace Or RegexOptions.IgnoreCase _
									  Or RegexOptions.CultureInvariant Or RegexOptions.ExplicitCapture Or RegexOptions.Singleline Or RegexOptions.Compiled)

			If Not String.IsNullOrEmpty(fInstruction) Then
				pMatch = regEx.Match(fInstruction)
				If pMatch.Success Then
					fName = pMatch.Groups.Item("name").ToString().Trim
				End If
			End If
			Return fName
		Catch ex As Exception
			Throw New Exception("Template Parser : GetFieldName()", ex)
		End Try
	End Function

	Private Function GetFieldName(ByVal instruction As String) As String
		Dim regEx As Regex = Nothing
		Dim pMatch As Match = Nothing
		Dim fName As String = String.Empty

		regEx = New Regex("^[\s]*MERGEFIELD[\s]+(?<name>[#\w]*){1}[\s]*(\\\*[\s]+(?<Format>[\w]*){1})?[\s]*(\\b[\s]+[""]?(?<PreText>[^\\]*){1})?[\s]*(\\f[\s]+[""]?(?<PostText>[^\\]*){1})?", _
								  RegexOptions.IgnorePatternWhitespace Or RegexOptions.IgnoreCase _
								  Or RegexOptions.CultureInvariant Or RegexOptions.ExplicitCapture Or RegexOptions.Singleline Or RegexOptions.Compiled)

		If Not String.IsNullOrEmpty(instruction) Then
			pMatch = regEx.Match(instruction)
			If pMatch.Success Then
				fName = pMatch.Groups.Item("name").ToString().Trim
			Else
				' When the regex does not match, the name is what is left after removing the
				' MERGEFORMAT switch.
				If instruction.Contains("\* MERGEFORMAT ") Then
					fName = instruction.Replace("\* MERGEFORMAT ", "")
				End If
			End If
		End If

		Return fName
	End Function


	Private Sub replaceBookmarkFieldsWithValues(ByVal docBody As Body)
		''*****************************************************************************************************
		''replace all references within text zones for non-complex bookmarks
		''*****************************************************************************************************
		Dim bName As String = String.Empty
		Dim fValue As String = String.Empty
		Dim fRunParaProp As String = String.Empty
		Dim replacementPart As Run = Nothing
		Dim original As Run = Nothing
		Dim strInstruction As String = String.Empty
		Dim bField As Boolean = False

		Try
			' Parses the WordProcessingDocument to SimpleFields in all paragraphs
			For Each para As Paragraph In docBody.Descendants(Of Paragraph)()
				' Enumerates the elements to find instruction text in Fields
				' that is split over numerous children of a Run 
				For Each fCode As FieldCode In para.Descendants(Of FieldCode)()
					If Not bField Then
						' Complex fields split their instruction over several FieldCode elements,
						' so the pieces are joined until the "\* MERGEFORMAT " switch shows the
						' instruction is complete. bField is not reset per paragraph, so an
						' unfinished instruction carries into the next one.
						strInstruction = fCode.InnerXml
						bField = True
					Else
						strInstruction += fCode.InnerXml
					End If
					If strInstruction.Contains("\* MERGEFORMAT ") Then
						bField = False
						bName = GetFieldName(strInstruction)
						If fBookmarks.Contains(Trim(bName)) AndAlso Not String.IsNullOrEmpty(bName) Then
							fValue = getFieldValue(bName)
							For Each run As Run In para.Descendants(Of Run)()
								' Only Text elements whose whole text is exactly «name» are
								' overwritten. A placeholder split across runs, or with extra text
								' around it, is left as it is.
								For Each fText As Text In run.Descendants(Of Text).Where(Function(n) n.Text = "«" & bName & "»")
									' Every text element holding the bookmark in the «» format gets the bookmark value
									fText.Text = fValue
								Next
							Next
						End If
					End If
				Next
				For Each field As SimpleField In para.Descendants(Of SimpleField)()
					' simpleField Instruction text keeps the doc <bookmark> in the «» format
					bName = GetFieldName(field)
					original = Nothing
					fRunParaProp = String.Empty
					If fBookmarks.Contains(bName) Then				'If the bookmark list contains the name then replace the field value with the value
						If Not String.IsNullOrEmpty(bName) Then
							fValue = getFieldValue(bName)
							' There should be a Run Properties child element controlling formatting of the field.
							For Each fRunPara As RunProperties In field.Descendants(Of RunProperties)()
								fRunParaProp = fRunPara.OuterXml
								Exit For
							Next
							If fRunParaProp Is Nothing Then
								fRunParaProp = ""
							End If
							For Each fRun As Run In field.Descendants(Of Run)()
								'The first run child of field is saved as an insertion point.
								original = fRun
								Exit For
							Next
							' The field is only replaced when both formatting and a first run were
							' found. Otherwise it keeps its original content.
							If fRunParaProp <> "" And original IsNot Nothing Then
								replacementPart = New Run
								If Not String.IsNullOrEmpty(fRunParaProp) Then
									replacementPart.Append(New RunProperties(fRunParaProp))
									replacementPart.Append(New Text(fValue))
								End If
								' Replace that first run with our new one.
								field.ReplaceChild(replacementPart, original)
							End If
						End If
					Else
						' Simple fields not in the bookmark list have their first run replaced
						' with empty text, so unknown fields print blank.
						For Each FrunPara As RunProperties In field.Descendants(Of RunProperties)()
							fRunParaProp = FrunPara.OuterXml
							Exit For
						Next
						For Each fRun As Run In field.Descendants(Of Run)()
							'The first run child of field is saved as an insertion point.
							original = fRun
							Exit For
						Next
						replacementPart = New Run
						If Not String.IsNullOrEmpty(fRunParaProp) Then
							replacementPart.Append(New RunProperties(fRunParaProp))
							replacementPart.Append(New Text(""))
						End If
						' Replace that first run with our new one.
						If original IsNot Nothing Then
							field.ReplaceChild(replacementPart, original)
						End If
					End If
				Next
			Next
		Catch ex As Exception
			Throw New Exception("Template Parser : replaceBookmarkFieldsWithValues()", ex)
		End Try
	End Sub

	Private Function getFieldValue(ByVal bmark As String) As String
		Dim matchvalue As Integer
		Dim fValue As String = String.Empty
		Try
			' Index lookup relies on fBookmarks and fBookMarkValues being parallel arrays. A name
			' not in the list gives -1 and throws, so callers check Contains first. Slots never
			' set return Nothing.
			matchvalue = Array.IndexOf(fBookmarks, bmark)
			fValue = fBookMarkValues(matchvalue)
		Catch ex As Exception
			Throw New Exception("Template Parser : getFieldValue()", ex)

		End Try

		Return fValue
	End Function
End Class
