''' <summary>
''' Carries the details of a single file as plain get/set properties over private fields, with a
''' linked client record held in Client. No property checks or converts its value, so callers must
''' supply consistent values themselves.
''' </summary>
Public Class clsFileInfo
    Private _Product As Long
    Private _Description As String
    Private _Filename As String
    Private _orgFilename As String
    Private _RepID As String
    Private _ClientCompanyGUID As String
    Private _ApprovalType As String
    Private _ApprovalCustomMsg As String
    Private _Client As clsClientDetail
    Private _IsEApproval As Boolean


    ''' <summary>
    ''' Sets every string property to String.Empty, Product to zero and IsEApproval to False, so
    ''' reading them before assignment never gives Nothing. Client is not set here and stays Nothing
    ''' until assigned.
    ''' </summary>
    Public Sub New()
        Product = 0
        Description = String.Empty
        Filename = String.Empty
        orgFilename = String.Empty
        RepID = String.Empty
        ClientCompanyGUID = String.Empty
        ApprovalType = String.Empty
        ApprovalCustomMsg = String.Empty
        IsEApproval = False

    End Sub


    Public Property Product As Long
        Get
            ' Assigning to the property name inside Get sets its return value, the same as Return
            ' _Product; every getter in this class uses this form.
            Product = _Product
        End Get
        Set(value As Long)
            _Product = value
        End Set
    End Property

    Public Property Description As String
        Get
            Description = _Description
        End Get
        Set(value As String)
            _Description = value
        End Set
    End Property

    Public Property Filename As String
        Get
            Filename = _Filename
        End Get
        Set(value As String)
            _Filename = value
        End Set
    End Property

    Public Property orgFilename As String
        Get
            orgFilename = _orgFilename
        End Get
        Set(value As String)
            _orgFilename = value
        End Set
    End Property

    Public Property RepID As String
        Get
            RepID = _RepID
        End Get
        Set(value As String)
            _RepID = value
        End Set
    End Property

    Public Property ClientCompanyGUID As String
        Get
            ClientCompanyGUID = _ClientCompanyGUID
        End Get
        Set(value As String)
            _ClientCompanyGUID = value
        End Set
    End Property

    Public Property ApprovalType As String
        Get
            ApprovalType = _ApprovalType
        End Get
        Set(value As String)
            _ApprovalType = value
        End Set
    End Property

    Public Property ApprovalCustomMsg As String
        Get
            ApprovalCustomMsg = _ApprovalCustomMsg
        End Get
        Set(value As String)
            _ApprovalCustomMsg = value
        End Set
    End Property

    ''' <summary>
    ''' clsClientDetail is a class, so this stores a reference and not a copy: changes made through
    ''' it are also seen by the caller's object.
    ''' </summary>
    Public Property Client As clsClientDetail
        Get
            Client = _Client
        End Get
        Set(value As clsClientDetail)
            _Client = value
        End Set
    End Property

    ''' <summary>
    ''' Nothing here ties this flag to ApprovalType or ApprovalCustomMsg, so setting one does not
    ''' update the others.
    ''' </summary>
    Public Property IsEApproval As Boolean
        Get
            IsEApproval = _IsEApproval
        End Get
        Set(value As Boolean)
            _IsEApproval = value
        End Set
    End Property
End Class
