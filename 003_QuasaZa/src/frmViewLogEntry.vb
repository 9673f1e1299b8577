Public Class frmViewLogEntry

#Region "Class Level Variable"
    Private m_MyEntry As clsLogEntry
#End Region

#Region "InitializeComponent Replacement"
    ''' <summary>
    ''' Entry may be Nothing. The form then shows no data and the preview button does nothing.
    ''' </summary>
    Public Sub New(ByVal Entry As clsLogEntry)
        InitializeComponent()
        m_MyEntry = Entry
    End Sub
#End Region

#Region "Form Events"

#Region "Form Load"
    Private Sub frmViewLogEntry_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If Not m_MyEntry Is Nothing Then
            With m_MyEntry
                'Remove Rejection From Display if None
                If String.IsNullOrEmpty(.RejectionReason) Then
                    lblRejection.Visible = False
                    lbl_Rejection.Visible = False
                    ' Move staff, date and product up into the hidden rejection slot. The
                    ' rejection box starts at 267 and staff at 344, so each row rises 77 (box
                    ' height 75 plus a 2 gap).
                    lbl_Staff.Top = lbl_Rejection.Top
                    ' The caption sits 4 below its value box so the text lines up, as in the
                    ' designer layout (344 and 348).
                    lblStaff.Top = lbl_Staff.Top + 4
                    lbl_DateCreated.Top = lbl_Staff.Top + lbl_Staff.Height + 2
                    lblDateCreated.Top = lbl_DateCreated.Top + 4
                    lbl_Product.Top = lbl_DateCreated.Top + lbl_DateCreated.Height + 2
                    lblProduct.Top = lbl_Product.Top + 4
                    ' Shrink the form by the same 77 so no blank strip is left above the buttons.
                    Me.Height = Me.Height - 77
                Else
                    lbl_Rejection.Text = .RejectionReason
                End If

                'Populate Data
                lbl_ClientID.Text = .ClientID
                lbl_ClientName.Text = .ClientName
                lbl_Description.Text = .Description
                lbl_FilePath.Text = .FullPath
                lbl_Status.Text = ParseStatus(.Status)
                lbl_Staff.Text = ParseUsercodeToName(.Staff)
                lbl_DateCreated.Text = Format(.DateCreated, "dd/MM/yyyy HH:mm:ss")
                lbl_Product.Text = ParseProduct(.Product)

                If .ApproveRequest Then
                    lbl_ApprovalRequested.Text = "Yes"
                Else
                    lbl_ApprovalRequested.Text = "No"
                End If

                ' A missing approval message is shown as the generic wording, not as a blank box.
                If String.IsNullOrEmpty(.ApproveMessage) Then
                    lbl_CustMes.Text = "Generic message used."
                Else
                    lbl_CustMes.Text = .ApproveMessage
                End If
            End With
        End If
    End Sub
#End Region

#End Region

#Region "Control Events"

#Region "Buttons"
#Region "Close"
    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub
#End Region

#Region "Preview File"
    Private Sub btn_PreviewFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_PreviewFile.Click
        If Not m_MyEntry Is Nothing Then
            ' Exists is also false for an empty path or an unreadable location, so those show the
            ' not-found message.
            If IO.File.Exists(m_MyEntry.FullPath) Then
                'Open the file Using the Application associated through windows
                Process.Start(m_MyEntry.FullPath)
            Else
                MsgBox("File Not Found!", vbInformation Or vbOKOnly, "View File")
            End If
        End If
    End Sub

#End Region
#End Region

#End Region

#Region "Functions"

    'Name: ParseProduct
    'Purpose: To take an Int Value and parse it to the string equivalent
    Private Function ParseProduct(ByVal pProduct As Object) As String
        Dim mRV As String = String.Empty
        ' Codes 2, 8, 9 and 16 to 18, and anything past 27, fall through to "Unknown". Codes 10 to
        ' 15 all show as one name.
        Select Case pProduct
            Case 0   'Payroll
                mRV = "Payroll"
            Case 1  'Corporate Tax
                mRV = "Corporate Tax"
            Case 3  'P11D
                mRV = "P11D"
            Case 4 'Tax
                mRV = "Tax"
            Case 5 'Accounts Production
                mRV = "Accounts Production"
            Case 6 'Trusts
                mRV = "Trusts"
            Case 7 'Practice Manager
                mRV = "Practice Manager"
            Case 10, 11, 12, 13, 14, 15 'Compac Plus
                mRV = "Compac Plus"
            Case 19 'VAT Filer
                mRV = "VAT Filer"
            Case 20 'Electronic P60
                mRV = "Electronic P60"
            Case 21 'Electronic Payslip
                mRV = "Electronic Payslip"
            Case 22 'Auto Enrolement
                mRV = "Auto Enrolement"
            Case 23 'Practice Manager (Company Secretarial)
                mRV = "Practice Manager (Company Secretarial)"
            Case 24 'Arithmo Portal
                mRV = "Arithmo Portal"
            Case 25 'Communications
                mRV = "Communications"
            Case 26 'Open Payslips
                mRV = "Zentra Open Payslips"
            Case 27 'Accounts Production (Charities)
                mRV = "Accounts Production (Charities)"
            Case Else
                mRV = "Unknown"
        End Select
        Return mRV
    End Function

    'Name: ParseUsercodeToName
    'Purpose: To Convert a support UserCode to a Name
    Private Function ParseUsercodeToName(ByVal UserCode As String) As String
        Dim mRV As String = String.Empty
        If Not UserCode Is Nothing Then
            If Not String.IsNullOrEmpty(UserCode) Then
                'Find the Assigned To Item - Should be only one For a usercode. Return the First item if more than one match
                Dim mAssignedItem As ClientManager_BLL.AssignedToItem = ClientManager_BLL.AssignedToItems.PopulatedList.Find(Function(X) X.Code = UserCode)
                If Not mAssignedItem Is Nothing Then
                    mRV = mAssignedItem.Name
                    mAssignedItem = Nothing
                End If
            End If
        End If

        Return mRV
    End Function

    'Name: ParseStatus
    'Purpose: To convert the incoming Status from ApprovalRequested to Approval Requested for better reading
    Private Function ParseStatus(ByVal pStatus As String) As String
        Dim mRV As String = String.Empty
        ' Case is ignored, so any casing of ApprovalRequested is spaced out. Other statuses are
        ' shown unchanged.
        Select Case pStatus.ToLower
            Case Is = "approvalrequested"
                mRV = "Approval Requested"
            Case Else
                mRV = pStatus
        End Select
        Return mRV
    End Function
#End Region

End Class
