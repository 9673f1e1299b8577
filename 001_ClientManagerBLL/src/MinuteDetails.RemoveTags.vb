Imports ClientManager_DAL
Imports DocumentFormat.OpenXml.Wordprocessing
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml
Imports DAC_DAL

Partial Public Class MinuteDetails


    ''' <summary>
    ''' Deletes every paragraph that holds a section marker field, whether written as a simple field
    ''' or as a field code.
    ''' </summary>
    Public Sub removeStartEndAndRepeatTags(ByVal oBody As Body)
        Dim bFirstOccurence As Boolean
        Dim sFieldCode As String
        Dim sFieldName As String
        ' Paragraphs are collected first and removed afterwards, so the Descendants enumeration is
        ' never changed while it runs.
        Dim lParagraphToBeRemoved As New List(Of Paragraph)
        For Each p As Paragraph In oBody.Descendants(Of Paragraph)()
            bFirstOccurence = False
            For Each s As SimpleField In p.Descendants(Of SimpleField)()

                ' A simple field holds its whole code in its instruction, so it is read on its own
                ' and does not touch the accumulation used for field codes below.
                sFieldCode = s.Instruction.InnerText

                If sFieldCode.Length > 0 Then 'merge code done.
                    sFieldCode = GlobalFunctions.PreProcessMergeField(sFieldCode)
                    sFieldName = GetFieldName(sFieldCode)
                    Select Case sFieldName
                        Case "appointmentStart", "appointmentEnd", "appointmentRepeatOn", "appointmentRepeatOff", "resignationStart", "resignationEnd", "resignationRepeatOn", "resignationRepeatOff"
                            ' A paragraph with several markers is added once for each marker.
                            lParagraphToBeRemoved.Add(p)
                        Case "shareStart", "shareRepeatOn", "shareRepeatOff", "shareEnd", "transferStart", "transferRepeatOn", "transferRepeatOff", "transferEnd"
                            lParagraphToBeRemoved.Add(p)
                        Case "dividendStart", "dividendRepeatOn", "dividendRepeatOff", "dividendEnd"
                            lParagraphToBeRemoved.Add(p)
                        Case "officerStart", "officerEnd", "officerRepeatOff", "officerRepeatOn"
                            lParagraphToBeRemoved.Add(p)
                    End Select

                End If

            Next


            ' Field codes here are read as InnerXml rather than InnerText.
            For Each fc As FieldCode In p.Descendants(Of FieldCode)()

                'get the field code.
                sFieldName = GetFieldName(fc)

                If bFirstOccurence = False Then
                    sFieldCode = fc.InnerXml
                    bFirstOccurence = True
                Else
                    'due to line wrap the code may be split across multiple elements
                    sFieldCode = sFieldCode & fc.InnerXml
                End If

                ' The code ends at the MERGEFORMAT switch or where the next run holds a field
                ' character, so a code without the switch does not run into the next one.
                If GlobalFunctions.IsFieldCodeComplete(sFieldCode, fc) Then 'merge code done.
                    bFirstOccurence = False
                    sFieldCode = GlobalFunctions.PreProcessMergeField(sFieldCode)
                    sFieldName = GetFieldName(sFieldCode)
                    Select Case sFieldName
                        Case "appointmentStart", "appointmentEnd", "appointmentRepeatOn", "appointmentRepeatOff", "resignationStart", "resignationEnd", "resignationRepeatOn", "resignationRepeatOff"
                            lParagraphToBeRemoved.Add(p)
                        Case "shareStart", "shareRepeatOn", "shareRepeatOff", "shareEnd", "transferStart", "transferRepeatOn", "transferRepeatOff", "transferEnd"
                            lParagraphToBeRemoved.Add(p)
                        Case "dividendStart", "dividendRepeatOn", "dividendRepeatOff", "dividendEnd"
                            lParagraphToBeRemoved.Add(p)
                        Case "officerStart", "officerEnd", "officerRepeatOff", "officerRepeatOn"
                            lParagraphToBeRemoved.Add(p)
                    End Select


                End If

            Next

        Next


        For Each p As Paragraph In lParagraphToBeRemoved
            ' After the first Remove the paragraph has no Parent, so repeated entries in the list
            ' are skipped.
            If p.Parent IsNot Nothing Then
                p.Remove()
            End If
        Next

    End Sub

End Class
