''' <summary>
''' Letter communication that, when mail merge is on, generates a document through m_CoSec and
''' records its save path as a new attachment. Process and ProcessCommunication differ only in how
''' they gather company data, and both stamp m_ProcessedDate on first success and mark the object
''' dirty.
''' </summary>
Public Class clsCommunicationLetter
    Inherits absCommunication

    Public Sub New()
        MyBase.new()
        m_CommunicationType = "Letter"
    End Sub

    Public Sub New(ByVal bDebug As Boolean)
        MyBase.New()
        m_CommunicationType = "Letter"
        m_Debug = bDebug
    End Sub


    Public Overrides Function Process() As Boolean
        Dim nSucess As Boolean = False
        ' Without mail merge there is nothing to generate, so processing counts as a success.
        If m_MailMerge Then
            Try
                If m_Debug Then
                    ' Debug mode records a merge from the template with a new MailMergeDocument
                    ' instead of rendering meeting minutes.
                    Dim oEmailDoc As New MailMergeDocument
                    m_SavePath = m_CoSec.RecordMailMerge(ClientNo, ClientType, oEmailDoc, m_TemplatePath, MailMergeDocument.TypeOfDoc.Letter)
                    Dim pAttachment As New clsCommunicationAttachment()
                    pAttachment.Path = m_SavePath
                    m_Attachments.Add(pAttachment)
                    nSucess = True
                Else

                    ' Company details are fetched by client number and set on m_Meeting before the
                    ' minutes are rendered from the template.
                    m_Company = m_CoSec.getCompanyDetails(Me.ClientNo)
                    m_Meeting.setCompany(m_Company)
                    m_Meeting.Subject = m_OutputFileName
                    m_SavePath = m_CoSec.RecordMinutesNoSave(m_Meeting, m_TemplatePath)
                    Dim pAttachment As New clsCommunicationAttachment()
                    pAttachment.Path = m_SavePath
                    m_Attachments.Add(pAttachment)
                    nSucess = True
                End If

            Catch ex As Exception
                nSucess = False
                Throw
            End Try
        Else
            nSucess = True
        End If
        ' Date.MinValue means never processed, so later runs keep the first date; setting Dirty
        ' makes sure the stamp is saved.
        If nSucess AndAlso m_ProcessedDate.Equals(Date.MinValue) Then
            m_ProcessedDate = Now
            m_Dirty = True
        End If
        Return nSucess
    End Function

    Public Overrides Function ProcessCommunication() As Boolean
        Dim nSucess As Boolean = False
        If m_MailMerge Then
            Try
                ' The company is built from the tables already held on this object instead of
                ' being fetched through m_CoSec.
                m_Company = New Company(Me.ClientNo, Me.ClientstoreTable, Me.ContactTable, Me.CompanyTable, Me.IndividualTable)
                m_Meeting.setCompany(m_Company)
                m_Meeting.Subject = m_OutputFileName
                m_SavePath = m_CoSec.ProcessCommunicationBookmarks(Me.ContactTable, Me.ClientstoreTable, m_Meeting, m_TemplatePath)
                Dim pAttachment As New clsCommunicationAttachment()
                pAttachment.Path = m_SavePath
                m_Attachments.Add(pAttachment)
                nSucess = True
            Catch ex As Exception
                nSucess = False
                Throw
            End Try
        Else
            nSucess = True
        End If
        If nSucess AndAlso m_ProcessedDate.Equals(Date.MinValue) Then
            m_ProcessedDate = Now
            m_Dirty = True
        End If
        Return nSucess
    End Function

End Class
