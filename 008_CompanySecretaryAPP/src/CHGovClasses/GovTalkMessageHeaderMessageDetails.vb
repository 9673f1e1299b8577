' Builds the MessageDetails part of the header. Create_XML validates the form class, generates and
' checks a transaction ID, and checks the configured gateway test value, adding each failure to
' the shared list. Only when no error is flagged does it fill Class, TransactionID and GatewayTest
' and return itself; otherwise it returns Nothing. The Specified flags decide which optional
' value-typed members XmlSerializer writes.
Imports System.Xml.Serialization

Namespace CHGovClasses

    <System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "2.0.50727.3038"), _
     System.SerializableAttribute(), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="http://www.govtalk.gov.uk/CM/envelope")> _
    Public Class GovTalkMessageHeaderMessageDetails

        Private classField As String

        Private qualifierField As GovTalkMessageHeaderMessageDetailsQualifier

        Private functionField As GovTalkMessageHeaderMessageDetailsFunction

        Private functionFieldSpecified As Boolean

        Private transactionIDField As String

        Private auditIDField As String

        Private correlationIDField As String

        Private responseEndPointField As GovTalkMessageHeaderMessageDetailsResponseEndPoint

        Private transformationField As GovTalkMessageHeaderMessageDetailsTransformation

        Private transformationFieldSpecified As Boolean

        Private gatewayTestField As String

        Private gatewayTimestampField As DateTime

        Private gatewayTimestampFieldSpecified As Boolean

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Callers must test the result for Nothing. AnyBatchErrorsIn is only ever set to True
        ''' here, never cleared, so a True passed in from an earlier step also makes this return
        ''' Nothing, even when every check below passes.
        ''' </summary>
        Public Function Create_XML(ByRef ErrListIn As List(Of General.CompSec_Errors), ByRef AnyBatchErrorsIn As Boolean, ByVal ClassIn As String) As GovTalkMessageHeaderMessageDetails

            'Class 
            If General.Helpers.Required(ErrListIn, ClassIn, "Form Name (Class) you are sending") Then AnyBatchErrorsIn = True
            ' ClassIn goes ByRef into Class_.Validate, which replaces it with its
            ' whitespace-collapsed form, so the collapsed value, not the raw argument, is what
            ' gets stored in Class. Required and Validate both run, so an empty class can list
            ' more than one error.
            If Class_.Validate(ErrListIn, ClassIn) = True Then AnyBatchErrorsIn = True

            'TransactionID
            Dim TransID As String
            ' A fresh ID comes from the generator on each call and is checked against the rule of
            ' up to 32 uppercase hex characters before use.
            TransID = General.Helpers.GenerateTransactionId
            If CHGovClasses.TransactionID.Validate(ErrListIn, TransID) Then AnyBatchErrorsIn = True

            ' gateway test
            General.Helpers.IsInteger(General.CustomerGlobal.GatewayTest)
            ' Left as Nothing when the configured value is not an integer; IsInteger returns True
            ' on failure, matching the rule that True means an error.
            Dim GatewayTest As Nullable(Of Int32)
            If General.Helpers.IsInteger(ErrListIn, "Gateway Test", General.CustomerGlobal.GatewayTest) Then
                AnyBatchErrorsIn = True
            Else
                GatewayTest = General.CustomerGlobal.GatewayTest
            End If

            ' Nothing is assigned until every check has run, so a failed build leaves the object's
            ' fields untouched and lists all errors for this part at once.
            If AnyBatchErrorsIn = True Then
                Return Nothing
            Else
                Me.Class = ClassIn
                Me.TransactionID = TransID

                If GatewayTest IsNot Nothing Then
                    ' Stored as text because the property is a string written as xs:integer; for
                    ' example, a configured 1 becomes "1".
                    Me.GatewayTest = CStr(GatewayTest.Value)
                End If

                Return Me
            End If

        End Function

        ''' <summary>
        ''' Bracketed because Class is a Visual Basic keyword; the brackets do not appear in the
        ''' element name.
        ''' </summary>
        Public Property [Class]() As String
            Get
                Return Me.classField
            End Get
            Set(ByVal value As String)
                Me.classField = value
            End Set
        End Property

        Public Property Qualifier() As GovTalkMessageHeaderMessageDetailsQualifier
            Get
                Return Me.qualifierField
            End Get
            Set(ByVal value As GovTalkMessageHeaderMessageDetailsQualifier)
                Me.qualifierField = value
            End Set
        End Property

        Public Property [Function]() As GovTalkMessageHeaderMessageDetailsFunction
            Get
                Return Me.functionField
            End Get
            Set(ByVal value As GovTalkMessageHeaderMessageDetailsFunction)
                Me.functionField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlSerializer writes Function only when this is True; Create_XML never sets it, so
        ''' Function is left out of the messages it builds.
        ''' </summary>
        <XmlIgnore()> _
        Public Property FunctionSpecified() As Boolean
            Get
                Return Me.functionFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.functionFieldSpecified = value
            End Set
        End Property

        Public Property TransactionID() As String
            Get
                Return Me.transactionIDField
            End Get
            Set(ByVal value As String)
                Me.transactionIDField = value
            End Set
        End Property

        Public Property AuditID() As String
            Get
                Return Me.auditIDField
            End Get
            Set(ByVal value As String)
                Me.auditIDField = value
            End Set
        End Property

        Public Property CorrelationID() As String
            Get
                Return Me.correlationIDField
            End Get
            Set(ByVal value As String)
                Me.correlationIDField = value
            End Set
        End Property

        Public Property ResponseEndPoint() As GovTalkMessageHeaderMessageDetailsResponseEndPoint
            Get
                Return Me.responseEndPointField
            End Get
            Set(ByVal value As GovTalkMessageHeaderMessageDetailsResponseEndPoint)
                Me.responseEndPointField = value
            End Set
        End Property

        Public Property Transformation() As GovTalkMessageHeaderMessageDetailsTransformation
            Get
                Return Me.transformationField
            End Get
            Set(ByVal value As GovTalkMessageHeaderMessageDetailsTransformation)
                Me.transformationField = value
            End Set
        End Property

        ''' <summary>
        ''' The same rule applies to Transformation: it is omitted unless this is set to True.
        ''' </summary>
        <XmlIgnore()> _
        Public Property TransformationSpecified() As Boolean
            Get
                Return Me.transformationFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.transformationFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' A string holding an xs:integer; when left Nothing, it is omitted from the XML.
        ''' </summary>
        <XmlElement(DataType:="integer")> _
        Public Property GatewayTest() As String
            Get
                Return Me.gatewayTestField
            End Get
            Set(ByVal value As String)
                Me.gatewayTestField = value
            End Set
        End Property

        Public Property GatewayTimestamp() As Date
            Get
                Return Me.gatewayTimestampField
            End Get
            Set(ByVal value As Date)
                Me.gatewayTimestampField = value
            End Set
        End Property

        ''' <summary>
        ''' GatewayTimestamp is a Date, which always has a value, so this flag is what keeps it out
        ''' of the XML until it is set.
        ''' </summary>
        <XmlIgnore()> _
        Public Property GatewayTimestampSpecified() As Boolean
            Get
                Return Me.gatewayTimestampFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.gatewayTimestampFieldSpecified = value
            End Set
        End Property
    End Class

End Namespace
