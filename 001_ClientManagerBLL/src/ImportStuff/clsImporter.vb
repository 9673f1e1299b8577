' Splits comma-separated import lines into field arrays and checks each line against a column map.
' ValidateMapping does the per-line work. It resets the line's error state and calls
' CleanArrayLineString to parse the text. It then compares the field count with MapArray and, for
' BRAROZO files, with HeadingArray, and applies the mandatory-field rules through MapValue and
' isMapValue. Per-line messages go to fsError (read through ImportError), while a map lacking
' required keys is reported through ErrorMessage and MappingExists.
Imports System.Data.SqlClient
Imports ClientManager_DAL.ds_ClientManagerTableAdapters
Imports ClientManager_DAL
Imports ClientManager_BLL.ClientBE
Imports System.Windows.Forms
Imports bc_AM_Data_Access
Imports System.Math
Imports ClientManager_BLL.ImportStuff

Namespace ImportStuff
    ''' <summary>
    ''' Different format imports are dependent on the file format
    ''' This class does array mapping and importing of data to the respective tables pertaining to the file format imported 
    ''' </summary>
    ''' <remarks></remarks>    
    Partial Public Class clsImporter

        'attributes
        Private arrMapArray() As Integer
        ''' <summary>
        ''' Business-layer helpers for the three target tables; each constructor creates a fresh
        ''' set, so a constructed instance never has them unset.
        ''' </summary>
        Private oCS_BLL As ClientStoreBLL
        Private oCN_BLL As ContactBLL
        Private oCCF_BLL As ClientCompanyFieldsBLL
        ''' <summary>
        ''' These typed tables are created at field initialisation, before either constructor body
        ''' runs.
        ''' </summary>
        Private fClientTable As New ds_ClientManager.ClientStoreDataTable
        Private fContactTable As New ds_ClientManager.ContactDataTable
        Private fClientCompanyTable As New ds_ClientManager.ClientCompanyFieldsDataTable
        Private iImportCount As Integer 'keeps a count of everytime a row is inserted, used to report to the user
        ''' <summary>
        ''' Counterpart of iImportCount for updated rows; both constructors reset it to zero and
        ''' UpdateCount exposes it.
        ''' </summary>
        Private iUpdateCount As Integer
        Private fIndexCT As Integer 'current row number
        Private fIndexCTStart As Integer 'row number at start
        Private fIndexCTEnd As Integer 'row number at end
        Private fLstErrors As List(Of String)
        ''' <summary>
        ''' Holds the message for the line most recently passed to ValidateMapping; it is cleared at
        ''' the start of each call and read through ImportError.
        ''' </summary>
        Private fsError As String
        Private fDicMapping As Dictionary(Of String, Integer)
        Private fTypeString As String
        Private fHeadingArray() As String

        ''' <summary>
        ''' Difference between the parsed field count and the HeadingArray length for a BRAROZO
        ''' line; for example, 52 fields against 50 headings stores 2. Each ValidateMapping call
        ''' resets it to 0.
        ''' </summary>
        Private fArrayOffsetNumber As Integer

        Private _ErrorMessage As String
        Private _ImportMessage As String
        Private _TaxIndex As Integer
        Private _CTStartDateIndex As Integer
        ''' <summary>
        ''' Typed as Object, unlike the other index fields, so after construction it holds a boxed
        ''' Integer -1 that callers must convert.
        ''' </summary>
        Private _CTEndDateIndex As Object
        Private _PMLatestClientRefno As Integer
        Property ErrorMessage() As String
            Get
                Return _ErrorMessage
            End Get
            Set(ByVal value As String)
                _ErrorMessage = value
            End Set
        End Property
        Property ImportMessage() As String
            Get
                Return _ImportMessage
            End Get
            Set(ByVal value As String)
                _ImportMessage = value
            End Set
        End Property

        'getters setters
        ReadOnly Property MapArray() As Integer()
            Get
                ' Returns the stored array itself, so callers share it and can change it;
                ' ValidateMapping needs it populated because it reads its Length.
                Return arrMapArray
            End Get
        End Property
        '*******Heading Array
        Property HeadingArray() As String()
            Get
                Return fHeadingArray
            End Get
            Set(ByVal value As String())
                fHeadingArray = value
            End Set
        End Property

        ReadOnly Property ImportCount() As Integer
            Get
                Return iImportCount
            End Get
        End Property

        ReadOnly Property UpdateCount() As Integer
            Get
                Return iUpdateCount
            End Get
        End Property

        ReadOnly Property ListOfImportErrors() As List(Of String)
            Get
                ' Returns the live list created in the constructor, so entries callers add stay on
                ' this instance.
                Return fLstErrors
            End Get
        End Property

        ReadOnly Property ImportError() As String
            Get
                Return fsError
            End Get
        End Property

        ReadOnly Property MappingDictionary() As Dictionary(Of String, Integer)
            Get
                Return fDicMapping
            End Get
        End Property
        Private _MappingExists As Boolean
        Property MappingExists() As Boolean
            Get
                Return _MappingExists
            End Get
            Set(ByVal value As Boolean)
                _MappingExists = value
            End Set
        End Property

        Private _MapFileType As ImportFileType
        Property MapFileType() As ImportFileType
            Get
                Return _MapFileType
            End Get
            Set(ByVal value As ImportFileType)
                _MapFileType = value
            End Set
        End Property
        ''' <summary>
        ''' Shadows hides any same-named base member rather than overriding it; both constructors
        ''' start this value at -1.
        ''' </summary>
        Public Shadows Property TaxIndex As Integer
            Get
                Return _TaxIndex
            End Get
            Set(ByVal value As Integer)
                _TaxIndex = value
            End Set
        End Property

        Public Shadows Property CTStartDateIndex As Integer
            Get
                Return _CTStartDateIndex
            End Get
            Set(ByVal value As Integer)
                _CTStartDateIndex = value
            End Set
        End Property

        Public Shadows Property CTEndDateIndex As Object
            Get
                Return _CTEndDateIndex
            End Get
            Set(ByVal value As Object)
                _CTEndDateIndex = value
            End Set
        End Property

        Public Shadows Property PMLatestClientRefno As Integer
            Get
                Return _PMLatestClientRefno
            End Get
            Set(ByVal value As Integer)
                _PMLatestClientRefno = value
            End Set
        End Property

        'function: construtor

        'parameters:none

        Public Sub New()

            ' This constructor leaves MapFileType at its default zero value; set the property
            ' before validation when a BRAROZO file is read.
            oCS_BLL = New ClientStoreBLL
            oCN_BLL = New ContactBLL
            oCCF_BLL = New ClientCompanyFieldsBLL

            iImportCount = 0
            iUpdateCount = 0

            'error list
            fLstErrors = New List(Of String)
            ' Creating the dictionary here means MappingDictionary and AddDictionaryItem never see
            ' Nothing after construction.
            NewDictionary()

            ' Both debug flags start False; the typed constructor leaves them at their False
            ' default.
            _PMDebug = False
            _PMDebug2 = False

            ' -1 is the starting value for all three index properties in both constructors.
            TaxIndex = -1
            CTStartDateIndex = -1
            CTEndDateIndex = -1

        End Sub

        'function: construtor

        'parameters: import file type

        Public Sub New(ByVal enType As ImportFileType)

            oCS_BLL = New ClientStoreBLL
            oCN_BLL = New ContactBLL
            oCCF_BLL = New ClientCompanyFieldsBLL

            iImportCount = 0
            iUpdateCount = 0

            'error list
            fLstErrors = New List(Of String)

            NewDictionary()

            ' MapFileType decides whether the BRAROZO heading comparison applies during validation.
            Me.MapFileType = enType

            TaxIndex = -1
            CTStartDateIndex = -1
            CTEndDateIndex = -1
        End Sub

        Public Sub AddDictionaryItem(ByVal sCol As String, ByVal iVal As Integer)
            ' Dictionary.Add throws ArgumentException when sCol is already present, so a column
            ' can be mapped only once until NewDictionary replaces the dictionary.
            fDicMapping.Add(sCol, iVal)
        End Sub

        'Access: Public
        'Function: When iport mapping reset, this adds new dictionary object
        'Parameters:none

        'Return Type: None

        Public Sub NewDictionary()
            ' Replaces the dictionary rather than clearing it, so a reference obtained earlier
            ' from MappingDictionary keeps the old entries.
            fDicMapping = New Dictionary(Of String, Integer)
        End Sub


        ''' <summary>
        ''' Returns Nothing when checkForBlankCSVline reports True, because Holding is then never
        ''' assigned; the ByRef argument itself is not changed.
        ''' </summary>
        Public Function CleanArrayLineString(ByRef sTempLine As String) As String()
            'we need to grab what is in [xxx] and split into an array 
            'start of string will always be moneyManage-like data

            Dim Holding As String()

            If checkForBlankCSVline(sTempLine) = False Then
                Using p As New IO.StringReader(sTempLine)

                    Using MyReader As New FileIO.TextFieldParser(p)
                        MyReader.TextFieldType = FileIO.FieldType.Delimited
                        MyReader.Delimiters = New String() {","}
                        ' Quoted fields may contain commas; for example, a,"b,c",d yields three
                        ' fields: a, b,c and d.
                        MyReader.HasFieldsEnclosedInQuotes = True
                        Holding = MyReader.ReadFields()
                    End Using
                End Using

                For x As Integer = 0 To UBound(Holding)
                    ' Each ¬ inside a field becomes a comma and a space; for example, Smith¬John
                    ' becomes Smith, John.
                    Holding(x) = Replace(Holding(x), "¬", ", ")
                Next

            End If

            Return Holding

        End Function

        Public Function ValidateMapping(ByVal sTempLine As String, ByRef customerArray As String(), ByVal iline As Integer) As Boolean
            ' Both per-line outputs are reset first, so an earlier line's message or offset cannot
            ' leak into this result.
            fArrayOffsetNumber = 0
            fsError = ""
            customerArray = CleanArrayLineString(sTempLine)
            Dim bValid As Boolean

            If customerArray IsNot Nothing Then
                ' A line with fewer fields than map entries fails at once; extra fields are
                ' allowed and only noted for BRAROZO files.
                If customerArray.Length < MapArray.Length Then
                    bValid = False
                    fsError = "Line " & iline.ToString() & " did not import due to mapping issue."
                Else
                    ' HeadingArray must be set before an BRAROZO line is validated, because its
                    ' length is read here.
                    If MapFileType = ImportFileType.BRAROZO AndAlso HeadingArray.Length <> customerArray.Length Then
                        ' A heading mismatch records the offset and a message but does not set
                        ' bValid; the message survives only if no later branch overwrites fsError.
                        fArrayOffsetNumber = customerArray.Length - HeadingArray.Length
                        fsError = "Line " & iline.ToString() & " has mapping mismatches. Please check the data in Practice Manager."
                    End If

                    If customerArray IsNot Nothing Then
                        ' Or evaluates all three lookups; an unmapped key 0, 46 or 37 fails the
                        ' line and marks the whole mapping unusable through ErrorMessage and
                        ' MappingExists, not fsError.
                        If MapValue(0, MapArray, 1) = -1 Or MapValue(46, MapArray, 1) = -1 Or MapValue(37, MapArray, 1) = -1 Then
                            ErrorMessage = "Cannot import values without mandatory client details: please check Client ID, Client Type and Business Type are set."
                            MappingExists = False
                            bValid = False
                        ElseIf customerArray(MapValue(37, MapArray, 1)) IsNot Nothing Then
                            If customerArray(MapValue(37, MapArray, 1)).ToLower() <> "person" Then
                                If customerArray(MapValue(46, MapArray, 1)) IsNot Nothing Then
                                    ' Any value other than sole trade under key 46 requires key 1
                                    ' to be mapped and non-empty; OrElse keeps an unmapped key
                                    ' from being used as an index.
                                    If customerArray(MapValue(46, MapArray, 1)).ToLower() <> "sole trade" Then
                                        If Not isMapValue(1, MapArray, 1) OrElse customerArray(MapValue(1, MapArray, 1)) = "" Then
                                            bValid = False
                                            fsError = "Line " & iline.ToString() & " did not import due to missing client name."
                                        Else
                                            bValid = True
                                        End If
                                    ElseIf isMapValue(1, MapArray, 1) Then
                                        If customerArray(MapValue(1, MapArray, 1)) = "" Then
                                            If Not isMapValue(40, MapArray, 1) OrElse customerArray(MapValue(40, MapArray, 1)) = "" Then
                                                ' And evaluates both sides, but each side is guarded
                                                ' by OrElse, so an unmapped key is never used as an
                                                ' index.
                                                If (Not isMapValue(49, MapArray, 1) OrElse customerArray(MapValue(49, MapArray, 1)) = "") And (Not isMapValue(50, MapArray, 1) OrElse customerArray(MapValue(50, MapArray, 1)) = "") Then
                                                    bValid = False
                                                    fsError = "Line " & iline.ToString() & " did not import due to missing business name, surname and forename."
                                                Else
                                                    bValid = True
                                                End If
                                            Else
                                                bValid = True
                                            End If
                                        Else
                                            bValid = True
                                        End If
                                    ElseIf customerArray(MapValue(46, MapArray, 1)).ToLower() = "person" Or customerArray(MapValue(46, MapArray, 1)).ToLower() = "sole trade" Then
                                        bValid = True
                                    Else
                                        bValid = False
                                    End If
                                Else
                                    ' A Nothing value under key 46 is accepted without any name
                                    ' check.
                                    bValid = True
                                End If
                            Else
                                bValid = True
                            End If
                        Else
                            bValid = True
                            fsError = "Line " & iline.ToString() & " missing client type."
                        End If
                    End If
                End If
            Else
                ' A line for which CleanArrayLineString returns Nothing is rejected without
                ' setting any message.
                bValid = False
            End If

            Return bValid
        End Function

        ''' <summary>
        ''' Shadows hides any same-named base member; the backing fields are declared at the end of
        ''' the class.
        ''' </summary>
        Public Shadows Property PMDebug() As Boolean
            Get
                Return _PMDebug
            End Get
            Set(ByVal value As Boolean)
                _PMDebug = value
            End Set
        End Property

        Public Shadows Property PMDebug2() As Boolean
            Get
                Return _PMDebug2
            End Get
            Set(ByVal value As Boolean)
                _PMDebug2 = value
            End Set
        End Property


        Private _PMDebug As Boolean
        Private _PMDebug2 As Boolean
    End Class

End Namespace
