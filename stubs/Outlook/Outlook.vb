' Stand-in for the Outlook object library (Microsoft.Office.Interop.Outlook): the application, its
' MAPI namespace and mail items with recipients and attachments. Sending a mail item writes it as
' an .eml file into a local drop folder: the folder named by the environment variable
' MAIL_DROP_FOLDER, else <local application data>/Outlook/Drop. No server is reached.
Imports System.IO
Imports System.Net.Mail

Namespace Microsoft.Office.Interop.Outlook

    Public Enum OlItemType
        olMailItem = 0
    End Enum

    Public Enum OlAttachmentType
        olEmbeddeditem = 5
    End Enum

    Public Enum OlBodyFormat
        olFormatPlain = 1
        olFormatHTML = 2
    End Enum

    Public Class Application

        Public Function GetNamespace(ByVal Type As String) As [NameSpace]
            Return New [NameSpace]
        End Function

        Public Function CreateItem(ByVal ItemType As OlItemType) As MailItem
            Return New MailItem
        End Function

    End Class

    ''' <summary>The MAPI session: sent items are already in the drop folder, so there is no queue.</summary>
    Public Class [NameSpace]

        Public Sub Logon(Optional ByVal Profile As Object = Nothing, Optional ByVal Password As Object = Nothing,
                         Optional ByVal ShowDialog As Object = Nothing, Optional ByVal NewSession As Object = Nothing)
        End Sub

        Public Sub Logoff()
        End Sub

        Public Sub SendAndReceive(ByVal showProgressDialog As Boolean)
        End Sub

    End Class

    Public Class MailItem

        Public Property Subject As String = String.Empty
        Public Property BodyFormat As OlBodyFormat = OlBodyFormat.olFormatPlain
        Public Property HTMLBody As String = String.Empty
        Public ReadOnly Property Attachments As New Attachments
        Public ReadOnly Property Recipients As New Recipients

        ''' <summary>
        ''' Writes the message (recipients, subject, body, attachments with their content ids) as an
        ''' .eml file into the drop folder.
        ''' </summary>
        Public Sub Send()
            Dim sFolder As String = Environment.GetEnvironmentVariable("MAIL_DROP_FOLDER")
            If String.IsNullOrEmpty(sFolder) Then
                sFolder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Outlook", "Drop")
            End If
            Directory.CreateDirectory(sFolder)

            Using oMessage As New MailMessage()
                oMessage.From = New MailAddress("outlook@localhost")
                For Each sAddress As String In Recipients.Addresses
                    oMessage.To.Add(sAddress)
                Next
                oMessage.Subject = Subject
                oMessage.Body = HTMLBody
                oMessage.IsBodyHtml = (BodyFormat = OlBodyFormat.olFormatHTML)
                For Each oAttachment As Attachment In Attachments.Items
                    Dim oPart As New System.Net.Mail.Attachment(oAttachment.Path)
                    If Not String.IsNullOrEmpty(oAttachment.ContentId) Then oPart.ContentId = oAttachment.ContentId
                    oMessage.Attachments.Add(oPart)
                Next
                Using oClient As New SmtpClient()
                    oClient.DeliveryMethod = SmtpDeliveryMethod.SpecifiedPickupDirectory
                    oClient.PickupDirectoryLocation = sFolder
                    oClient.Send(oMessage)
                End Using
            End Using
        End Sub

    End Class

    Public Class Recipients

        Friend ReadOnly Addresses As New List(Of String)

        Public Function Add(ByVal Name As String) As String
            Addresses.Add(Name)
            Return Name
        End Function

    End Class

    Public Class Attachments

        Friend ReadOnly Items As New List(Of Attachment)

        Public Function Add(ByVal Source As Object, Optional ByVal Type As Object = Nothing) As Attachment
            Dim oAttachment As New Attachment(CStr(Source))
            Items.Add(oAttachment)
            Return oAttachment
        End Function

    End Class

    Public Class Attachment

        Friend ReadOnly Path As String
        Friend ContentId As String

        Friend Sub New(ByVal sPath As String)
            Path = sPath
        End Sub

        Public ReadOnly Property PropertyAccessor As PropertyAccessor
            Get
                Return New PropertyAccessor(Me)
            End Get
        End Property

    End Class

    ''' <summary>MAPI properties of an attachment: the content id (PR_ATTACH_CONTENT_ID) is kept.</summary>
    Public Class PropertyAccessor

        Private Const c_ContentIdTag As String = "http://schemas.microsoft.com/mapi/proptag/0x3712001E"
        Private ReadOnly m_Attachment As Attachment

        Friend Sub New(ByVal oAttachment As Attachment)
            m_Attachment = oAttachment
        End Sub

        Public Sub SetProperty(ByVal SchemaName As String, ByVal Value As Object)
            If SchemaName = c_ContentIdTag Then
                m_Attachment.ContentId = CStr(Value)
            Else
                Throw New NotSupportedException("Property " & SchemaName & " is not kept.")
            End If
        End Sub

    End Class

End Namespace
