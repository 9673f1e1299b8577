' Models a register election or its withdrawal as an address type that also takes part in
' ITransportable filing. Its data is one serialised choice that holds a Boolean.
Option Strict On

Imports System.Xml
Imports System.Xml.Schema
Imports System.Xml.XPath
Imports System.Collections.Generic

Namespace CHFilerClasses
    Public Class RegisterElectOrWithdraw
        Inherits AddressType
        Implements ITransportable

        ''' <summary>
        ''' The XML serializer writes choice as either an ElectToHold or a WithdrawElectToHold
        ''' element, and both carry a Boolean value.
        ''' </summary>
        <System.Xml.Serialization.XmlElement("ElectToHold", GetType(Boolean)),
         System.Xml.Serialization.XmlElement("WithdrawElectToHold", GetType(Boolean))>
        Public Property choice() As Object

        Public Function Create_XML(ByRef ErrListIn As List(Of CompanySecretary_APP.General.CompSec_Errors), ByVal PathIn As String, ByVal CH_FilerFields As Dictionary(Of String, Object), Optional ByRef ReturnedSubmissionNo As String = "", Optional ByVal AdditionalInformationIn As XmlElement = Nothing, Optional ByVal DocumentArrayIn() As CHFormClasses.FormSubmissionDocument = Nothing, Optional ByVal UseThisRefNoIn As String = "") As Boolean Implements ITransportable.Create_XML

        End Function

    End Class

End Namespace
