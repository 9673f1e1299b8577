' Removes the marker fields that bound repeating sections (start, end, repeat-on and repeat-off
' for appointments, resignations, shares, transfers, dividends and officers) from a merged Word
' body. Each paragraph is scanned for both simple fields and complex field codes, and any
' paragraph holding a marker is collected. The collected paragraphs are removed only after the
' scan ends, so the Descendants enumeration is never changed while it runs.
Imports ClientManager_DAL
Imports DAC_DAL
Imports DocumentFormat.OpenXml.Wordprocessing
Imports DocumentFormat.OpenXml.Packaging
Imports System.ComponentModel.DataAnnotations
Imports System.Drawing
Imports DocumentFormat.OpenXml

Partial Public Class clsMailMerge

#Region "Remove Start / End / RepeatOn / RepeatOf tags"

    ''' <summary>
    ''' The whole paragraph holding a marker is deleted, so any other text in that paragraph goes
    ''' with it.
    ''' </summary>
    Private Sub removeStartEndAndRepeatTags(ByVal oBody As Body)
        Dim sFieldName As String
        Dim bStartFound As Boolean
        Dim sFieldInstruction As String
        ' Paragraphs are gathered here rather than removed inside the loops, because removing
        ' while enumerating Descendants would alter the sequence being walked.
        Dim listOfParagraphsToRemove As New List(Of Paragraph)

        ' Move Parent to a List
        For Each p As Paragraph In oBody.Descendants(Of Paragraph)()
            For Each sf As SimpleField In p.Descendants(Of SimpleField)()
                ' A simple field holds its whole instruction, with or without the "\* MERGEFORMAT "
                ' switch, so it is read on its own.
                sFieldInstruction = sf.Instruction.InnerText

                ' An empty instruction yields no name, so it is skipped.
                If sFieldInstruction.Length > 0 Then
                    ' Clears the complex-field accumulation flag, so the next field code starts a
                    ' fresh instruction instead of appending to an old one.
                    bStartFound = False
                    sFieldInstruction = GlobalFunctions.PreProcessMergeField(sFieldInstruction)
                    sFieldName = GetFieldName(sFieldInstruction)
                    Select Case sFieldName
                        Case "appointmentStart", "appointmentEnd", "appointmentRepeatOn", "appointmentRepeatOff", _
                         "resignationStart", "resignationEnd", "resignationRepeatOn", "resignationRepeatOff", _
                         "shareStart", "shareRepeatOn", "shareRepeatOff", "shareEnd", _
                         "transferStart", "transferRepeatOn", "transferRepeatOff", "transferEnd", _
                         "dividendStart", "dividendRepeatOn", "dividendRepeatOff", "dividendEnd", _
                         "officerStart", "officerEnd", "officerRepeatOff", "officerRepeatOn"
                            listOfParagraphsToRemove.Add(p)
                    End Select
                End If
            Next

            ' bStartFound is declared once for the whole method, so a field code left incomplete
            ' at the end of one paragraph keeps accumulating into the next.
            For Each f As FieldCode In p.Descendants(Of FieldCode)()
                sFieldName = GetFieldName(f)
                ' A field code may be split over several elements; the pieces are joined until
                ' the switch appears or the next run holds a field character, which ends the code.
                If Not bStartFound Then
                    sFieldInstruction = f.InnerXml
                    bStartFound = True
                Else
                    sFieldInstruction &= f.InnerXml
                End If

                ' The name is checked only once the joined text is reported complete; a code split
                ' over two elements is tested a single time, after the second piece has been
                ' appended.
                If GlobalFunctions.IsFieldCodeComplete(sFieldInstruction, f) Then
                    bStartFound = False
                    sFieldInstruction = GlobalFunctions.PreProcessMergeField(sFieldInstruction)
                    sFieldName = GetFieldName(sFieldInstruction)
                    Select Case sFieldName
                        Case "appointmentStart", "appointmentEnd", "appointmentRepeatOn", "appointmentRepeatOff", _
                         "resignationStart", "resignationEnd", "resignationRepeatOn", "resignationRepeatOff", _
                         "shareStart", "shareRepeatOn", "shareRepeatOff", "shareEnd", _
                         "transferStart", "transferRepeatOn", "transferRepeatOff", "transferEnd", _
                         "dividendStart", "dividendRepeatOn", "dividendRepeatOff", "dividendEnd", _
                         "officerStart", "officerEnd", "officerRepeatOff", "officerRepeatOn"
                            listOfParagraphsToRemove.Add(p)
                    End Select
                End If
            Next
        Next

        For Each para As Paragraph In listOfParagraphsToRemove
            ' A paragraph holding two markers is listed twice. After its first removal its Parent
            ' is Nothing, so the duplicate entry is skipped.
            If para.Parent IsNot Nothing Then
                para.Remove()
            End If
        Next
    End Sub

#End Region

End Class
