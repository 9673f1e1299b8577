' Shared helpers for a Windows Forms client-management layer. They check that a file opens as a
' Word package, size decimals and text, load lookup lists from SQL through
' DAC_DAL.Dac.ExecuteDataTable and bind them to combo boxes, map company-type labels between two
' vocabularies, turn RichTextBox formatting into HTML, and strip illegal filename characters.
' SharedFunctions is created lazily as a single shared instance through getInstance, and it keeps
' no other state. PopulateComboBox is built on the two lookup functions, and IDAndStringValue
' carries the ID/text pairs that the combo box binds to by property name.
Imports System.Drawing
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Windows.Forms

Imports DocumentFormat.OpenXml.Validation
Imports DocumentFormat.OpenXml.Packaging

#Disable Warning BC42105 ' Function doesn't return a value on all code paths
Public Class ClsxmlValidation

    ''' <summary>
    ''' Opens the file read-only as a Word package and runs the Open XML validator over it. A
    ''' FileFormatException, raised when the file is not a readable package, gives False. Any other
    ''' exception goes back to the caller, and otherwise the result is True.
    ''' </summary>
    Public Function ValidateFile(ByVal sFile As String) As Boolean

        Dim myValidator As OpenXmlValidator = New OpenXmlValidator()

        Dim count As Integer = 0

        Try
            Dim wdDoc As WordprocessingDocument = WordprocessingDocument.Open(sFile, False)
            ' Tallies each validation error whose type is anything other than Schema.
            For Each error_info As ValidationErrorInfo In myValidator.Validate(wdDoc)
                If error_info.ErrorType <> ValidationErrorType.Schema Then
                    count += 1
                End If
            Next error_info
            wdDoc.Close()
            wdDoc.Dispose()
        Catch ex As FileFormatException
            Return False
        Catch ex As Exception
            Throw ex
        End Try

        Return True

    End Function

End Class
#Enable Warning BC42105 ' Function doesn't return a value on all code paths

''' <summary>
''' PopulateComboBox binds to the property names ID and StringValue through DisplayMember and
''' ValueMember, so renaming either property breaks that binding.
''' </summary>
Public Structure IDAndStringValue

    Property ID As Long
    Property StringValue As String

    Public Overrides Function ToString() As String
        ' For example, ID 5 and StringValue "North" give "5;North".
        Return ID.ToString & ";" & StringValue
    End Function
End Structure


Public Class SharedFunctions

    'https://www.codeproject.com/Articles/184390/Singleton-Pattern-A-Different-Implementation
    Private Shared SH As SharedFunctions
    ''' <summary>
    ''' Shared by every thread that races to create the first instance.
    ''' </summary>
    Private Shared Lock As New Object()

    ''' <summary>
    ''' Private so that instances can only come from getInstance.
    ''' </summary>
    Private Sub New()
        ' construct object here.
    End Sub

    ''' <summary>
    ''' The outer check skips the lock once the instance exists. The inner check stops two threads
    ''' that both passed the outer check from each building an instance.
    ''' </summary>
    Public Shared Function getInstance() As SharedFunctions
        ' Using Double Check Lock for Multi Thread Enviroment.
        If SH Is Nothing Then
            SyncLock Lock
                If SH Is Nothing Then
                    Dim TmpSH As New SharedFunctions()
                    ' Makes the constructor's writes visible before SH is published, so a thread
                    ' that reads SH without the lock never sees a half-built object.
                    System.Threading.Thread.MemoryBarrier()
                    SH = TmpSH
                End If
            End SyncLock
        End If

        Return SH
    End Function

    ''' <summary>
    ''' Counts the digits after "." in the number's default string form and clamps the count to the
    ''' range lDecimalMin to lDecimalMax. For example, 3.14159265 has 8 digits, which is clamped to
    ''' 6, and 2.5 has 1, which is raised to 2. A whole number such as 7, or any text without a "."
    ''' (a comma-decimal culture, or exponent form such as 1E-07), returns lDecimalMin.
    ''' </summary>
    Function lDecimal_Length(ByVal dDecimal As Double _
                             , Optional ByVal lDecimalMin As Integer = 2 _
                             , Optional ByVal lDecimalMax As Integer = 6) As Integer

        Dim lDecimal As Integer = lDecimalMin
        If dDecimal.ToString.IndexOf(".") > 0 Then
            lDecimal = dDecimal.ToString.Substring(dDecimal.ToString.IndexOf(".") + 1).Length()
            If lDecimal < lDecimalMin Then
                lDecimal = lDecimalMin
            ElseIf lDecimal > lDecimalMax Then
                lDecimal = lDecimalMax
            End If
        End If

        Return lDecimal

    End Function


    ''' <summary>
    ''' Returns the pixel width of the text as TextRenderer would draw it in the given family and
    ''' point size. The Using block disposes both the family and the font. An unknown family name
    ''' makes the FontFamily constructor throw.
    ''' </summary>
    Function dString_Size_By_Font(pText As String _
                                  , Optional ByVal pFont As String = "Arial" _
                                  , Optional ByVal pFontSize As Single = 10) As Double

        Using lFamily As New Drawing.FontFamily(pFont), lFont As Drawing.Font = New Drawing.Font(lFamily, pFontSize)

            Return System.Windows.Forms.TextRenderer.MeasureText(pText, lFont).Width
        End Using

    End Function


    ''' <summary>
    ''' Runs the query, with parameters only when arrParams is supplied, and returns the first
    ''' column of every row as text. A DBNull value becomes an empty string. No rows gives an empty
    ''' list. The column count is checked on the first row only, and more than one column raises an
    ''' exception.
    ''' </summary>
    Public Function GetStringListFromLookUp(ByVal Sql As String, Optional arrParams() As System.Data.Common.DbParameter = Nothing) As List(Of String)

        Dim tbl As DataTable
        Dim lV As New List(Of String)

        Try
            If arrParams Is Nothing Then
                tbl = DAC_DAL.Dac.ExecuteDataTable(Sql)
            Else
                tbl = DAC_DAL.Dac.ExecuteDataTable(Sql, arrParams)
            End If

            If tbl.Rows.Count <> 0 Then
                If tbl.Rows(0).ItemArray.Length = 1 Then
                    'its ok to use the list
                    For Each Row As DataRow In tbl.Rows
                        Dim col As DataColumn = Row.Table.Columns(0)
                        lV.Add(Row(col.Ordinal).ToString)
                    Next Row
                Else
                    Throw New Exception("Only a single index vector can be returned in the list from GetStringListFromLookUp")
                End If
            End If

            Return lV
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Expects two columns per row. Within a row, the first Integer or Long value met while ID is
    ''' still 0 becomes ID, and every other value becomes StringValue, with later ones overwriting
    ''' earlier ones. Because the test is on type, column order does not matter: both (12, "Red")
    ''' and ("Red", 12) give ID 12 and text "Red". A pair of numbers such as (3, 4) gives ID 3 and
    ''' text "4".
    ''' </summary>
    Public Function GetIDAndStringValueListFromLookUp(ByVal Sql As String, Optional arrParams() As System.Data.Common.DbParameter = Nothing) As List(Of IDAndStringValue)

        Dim V As New IDAndStringValue
        Dim tbl As DataTable
        Dim lV As New List(Of IDAndStringValue)
        Try
            If arrParams Is Nothing Then
                tbl = DAC_DAL.Dac.ExecuteDataTable(Sql)
            Else
                tbl = DAC_DAL.Dac.ExecuteDataTable(Sql, arrParams)
            End If

            If tbl.Rows.Count <> 0 Then
                If tbl.Rows(0).ItemArray.Length = 2 Then
                    'its ok to use the list
                    For Each Row As DataRow In tbl.Rows
                        V = New IDAndStringValue
                        For Each col As DataColumn In Row.Table.Columns
                            If TypeOf Row(col.Ordinal) Is Integer OrElse
                                TypeOf Row(col.Ordinal) Is Long Then

                                If V.ID = 0 OrElse
                                    V.ID = 0 Then
                                    V.ID = Row(col.Ordinal)
                                Else
                                    V.StringValue = Row(col.Ordinal).ToString
                                End If
                            Else
                                V.StringValue = Row(col.Ordinal).ToString
                            End If
                        Next col
                        ' Drops rows whose ID stayed 0 or whose text is empty. In VB, "" compares
                        ' equal to Nothing, so a row with DBNull text is dropped. A Short or
                        ' Decimal key is not Integer or Long, so it never fills ID and its row is
                        ' dropped too.
                        If V.ID <> 0 AndAlso V.StringValue <> Nothing Then
                            lV.Add(V)
                        End If
                    Next Row
                Else
                    Throw New Exception("Only a single index vector can be returned in the list from GetStringListFromLookUp")
                End If
            End If

            Return lV
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Fills the combo box from the query, either as ID/text pairs shown by StringValue with ID as
    ''' the value, or as plain strings. The list created up front is replaced by the lookup result,
    ''' and lookup exceptions pass straight through.
    ''' </summary>
    Public Sub PopulateComboBox(ByRef Cbo As ComboBox _
                                , ByVal Sql As String _
                                , ByVal WithIDAndString As Boolean _
                                , Optional arrParams() As System.Data.Common.DbParameter = Nothing)

        If WithIDAndString = True Then
            Dim List As New List(Of IDAndStringValue)
            If arrParams Is Nothing Then
                List = GetIDAndStringValueListFromLookUp(Sql)
            Else
                List = GetIDAndStringValueListFromLookUp(Sql, arrParams)
            End If
            Cbo.DisplayMember = "StringValue"
            Cbo.ValueMember = "ID"
            Cbo.DataSource = List
        Else
            Dim List As New List(Of String)
            If arrParams Is Nothing Then
                List = GetStringListFromLookUp(Sql)
            Else
                List = GetStringListFromLookUp(Sql, arrParams)
            End If
            Cbo.DataSource = List
        End If
    End Sub


    ''' <summary>
    ''' Compares case-insensitively through ToUpper and returns an empty string for any type it does
    ''' not list. With IsRead_In True, short labels widen, so "company limited by guarantee" becomes
    ''' "Private Company Limited by Guarantee (no share cap)". With IsRead_In False, several
    ''' variants collapse, so "PLC" becomes "Company limited by shares". Pass-through types come
    ''' back in the input's own casing. "CHARITY INCORPORATED" maps to the guarantee label in the
    ''' read direction but passes through unchanged in the other direction.
    ''' </summary>
    Public Function MapCompanyTypeToClientManager(ByVal Type_In As String, ByVal IsRead_In As Boolean) As String
        Dim Type_out As String = String.Empty

        If IsRead_In = True Then
            Select Case Type_In.ToUpper
                Case "LLP"
                    Type_out = "LLP"
                Case "COMPANY LIMITED BY SHARES"
                    Type_out = "Private Company Limited by Shares"
                Case "COMPANY LIMITED BY GUARANTEE"
                    Type_out = "Private Company Limited by Guarantee (no share cap)"
                Case "CHARITY INCORPORATED"
                    Type_out = "Private Company Limited by Guarantee (no share cap)"
                Case "PARTNERSHIP", "TRUST", "OTHER", "CHARITABLE TRUST", "CHARITY UNINCORPORATED", "SOLICITOR", "BANKER", "CUSTODIAN TRUSTEE", "SENIOR MANAGEMENT", "PRINCIPAL ADVISOR"
                    Type_out = Type_In
            End Select
        Else
            Select Case Type_In.ToUpper
                Case "LLP"
                    Type_out = "LLP"
                Case "PRIVATE COMPANY LIMITED BY SHARES", "PRIVATE COMPANY LIMITED BY SHARES (EXEMPT)", "PLC", "PRIVATE UNLIMITED COMPANY WITH SHARE CAPITAL"
                    Type_out = "Company limited by shares"
                Case "PRIVATE COMPANY LIMITED BY GUARANTEE (NO SHARE CAP)", "PRIVATE COMPANY LIMITED BY GUARANTEE", "PRIVATE COMPANY LIMITED BY GUARANTEE (EXEMPT)"
                    Type_out = "Company limited by guarantee"
                Case "PARTNERSHIP", "TRUST", "OTHER", "CHARITABLE TRUST", "CHARITY UNINCORPORATED", "CHARITY INCORPORATED", "SOLICITOR", "BANKER", "CUSTODIAN TRUSTEE", "SENIOR MANAGEMENT", "PRINCIPAL ADVISOR"
                    Type_out = Type_In
            End Select
        End If

        Return Type_out

    End Function

    ''' <summary>
    ''' Selects each character in turn and reads its SelectionColor and SelectionFont. It opens a
    ''' new span whenever the family, size or colour differs from the previous character, and opens
    ''' or closes b and i tags when bold or italic flips. Each character is HTML-encoded on its own.
    ''' An empty box returns "" and leaves the selection as it was.
    ''' </summary>
    Public Function ConvertToHTML(ByVal Box As System.Windows.Forms.RichTextBox) As String

        Dim strHTML, strFont, strColor As String
        Dim blnBold, blnItalic As Boolean
        Dim intLast, intCount As Long
        Dim strTemp As String
        Dim intFontSize As Single

        intLast = 0
        intCount = Box.TextLength  ' Includes all text, incl CR
        ConvertToHTML = ""

        If Box.Text.Length = 0 Then Exit Function

        Box.Select(0, 1)

        strHTML = "<html>"
        strColor = ColorTranslator.ToHtml(Box.SelectionColor)
        blnBold = Box.SelectionFont.Bold
        blnItalic = Box.SelectionFont.Italic
        strFont = Box.SelectionFont.FontFamily.Name
        intFontSize = Box.SelectionFont.Size

        strHTML = strHTML & "<span style=""font-family: " & strFont & "; font-size: " & intFontSize & "pt; color: " & strColor & """>"

        If blnBold = True Then
            strHTML = strHTML & "<b>"
        End If
        If blnItalic = True Then
            strHTML = strHTML & "<i>"
        End If

        ' The first character is written here under the opening span, which is why the loop starts
        ' at the second character.
        strHTML = strHTML & System.Net.WebUtility.HtmlEncode(Box.Text.Substring(0, 1))
        ' i counts from 1 to match Mid$, while Select and Substring take the 0-based index i - 1.
        For i As Integer = 2 To Box.Text.Length
            'look at the character at current point
            Box.Select(i - 1, 1)
            ' A line feed gets a br tag in front of its own encoded character.
            If Box.Text.Substring(i - 1, 1) = Convert.ToChar(10) Then
                'LF then insert <br>
                strHTML = strHTML & "<br>"
            End If


            If (ColorTranslator.ToHtml(Box.SelectionColor) <> strColor) = True Or
                (Box.SelectionFont.FontFamily.Name <> strFont) = True Or
                (Box.SelectionFont.Size <> intFontSize) = True Then

                strHTML = strHTML & "</span><span style=""font-family: " & Box.SelectionFont.FontFamily.Name & "; font-size: " & Box.SelectionFont.Size & "pt; color: " & ColorTranslator.ToHtml(Box.SelectionColor) & """>"
            End If
            If Box.SelectionFont.Bold <> blnBold Then
                If Box.SelectionFont.Bold = False Then
                    strHTML = strHTML & "</b>"
                Else
                    strHTML = strHTML & "<b>"
                End If
            End If
            If Box.SelectionFont.Italic <> blnItalic Then
                If Box.SelectionFont.Italic = False Then
                    strHTML = strHTML & "</i>"
                Else
                    strHTML = strHTML & "<i>"
                End If
            End If
            strTemp = Mid$(Box.Text, i, 1)
            strHTML = strHTML & System.Net.WebUtility.HtmlEncode(strTemp)

            ' Stores this character's formatting so that the next character is compared against
            ' it.
            strColor = ColorTranslator.ToHtml(Box.SelectionColor)
            blnBold = Box.SelectionFont.Bold
            blnItalic = Box.SelectionFont.Italic
            strFont = Box.SelectionFont.FontFamily.Name
            intFontSize = Box.SelectionFont.Size
        Next

        ' Closes any bold or italic run that was still open at the last character.
        If blnBold = True Then
            strHTML = strHTML & "</b>"
        End If

        If blnItalic = True Then
            strHTML = strHTML & "</i>"
        End If
        strHTML = strHTML & "</span></html>"
        ' With intLast 0 and intCount TextLength, the box ends with all of its text selected, not
        ' the selection it had before the call.
        Box.Select(intLast, intCount)
        ConvertToHTML = strHTML
    End Function

    ''' <summary>
    ''' Removes, in place through ByRef, every character that Path.GetInvalidFileNameChars reports
    ''' plus the backslash. On Windows, for example, "a:b?.txt" becomes "ab.txt". An empty name
    ''' returns False unchanged, and any other name returns True even when nothing was removed.
    ''' </summary>
    Public Function MakeValidFilename(ByRef Filename As String) As Boolean
        MakeValidFilename = False
        If Filename.Length = 0 Then Exit Function
        'https://docs.microsoft.com/en-us/samples/dotnet/visualbasic/how-to-sidestep-invalid-path-characters-in-strings/
        Filename = Regex.Replace(Filename, "[" & New String(Path.GetInvalidFileNameChars()) & "\\]", "")
        Return True
    End Function

End Class
