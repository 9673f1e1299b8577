Imports System.ComponentModel.DataAnnotations

''' <summary>
''' Abstract class which can be used to hold any object which two fields, Code and Description
''' </summary>
Public MustInherit Class absCodeAndDescription

#Region "Declarations"

    ''' <summary>
    ''' Fields are Protected so derived classes can fill them directly in their Load functions
    ''' without going through the setters and marking the object dirty. RefNo stays 0 until
    ''' loaded or saved.
    ''' </summary>
    Protected m_RefNo As Int64 = 0
    Protected m_Code As String = String.Empty
    Protected m_Description As String = String.Empty
    Protected m_Dirty As Boolean = False
    ''' <summary>
    ''' While True, the setters below change values without marking the object dirty.
    ''' </summary>
    Protected m_Loading As Boolean = False

#End Region

#Region "Properties"

    '''<summary>
    '''Unique Key RefNo
    '''</summary>
    Public ReadOnly Property RefNo() As Int64
        Get
            Return m_RefNo
        End Get
    End Property

    '''<summary>
    '''Unique Key Code
    '''</summary>
    <Required(ErrorMessage:="Code is required"), StringLength(10, ErrorMessage:="Code length cannot exceed 10 characters")> _
    Public Property Code() As String
        Get
            Return m_Code
        End Get
        Set(ByVal pCode As String)
            ' Marks the object dirty only on a real change outside loading, so reassigning the
            ' loaded value keeps Dirty False.
            If m_Code <> pCode Then
                m_Code = pCode
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    '''<summary>
    '''Short description
    '''</summary>
    <Required(ErrorMessage:="Description is required"), StringLength(100, ErrorMessage:="Code length cannot exceed 100 characters")> _
    Public Property Description() As String
        Get
            Return m_Description
        End Get
        Set(ByVal pDescription As String)
            If m_Description <> pDescription Then
                m_Description = pDescription
                If Not m_Loading Then m_Dirty = True
            End If
        End Set
    End Property

    '''<summary>
    ''' Return true if any of the properties have been changed from their original values
    '''</summary>
    Public ReadOnly Property Dirty() As Boolean
        Get
            Return m_Dirty
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Method to validate if the object is valid
    ''' </summary>
    Public Function IsValid() As List(Of ComponentModel.DataAnnotations.ValidationResult)
        ' Returns the list of failures rather than a Boolean. The rules declared on this class
        ' are the Required and StringLength attributes on Code and Description.
        Return ValidationHelper.ValidateEntity(Me).Errors
    End Function


#Region "Constructors"

    ''' <summary>
    ''' Create an object which is not loaded with any data
    ''' </summary>
    Protected Sub New()

    End Sub

#End Region

#Region "MustOverride Functions"

    ''' <summary>
    ''' Load an object from the database based on the RefNo
    ''' </summary>
    ''' <param name="pRefNo"></param>
    Public MustOverride Function Load(ByVal pRefNo As Int64) As Boolean


    ''' <summary>
    ''' Load an object from the database based on the Code
    ''' </summary>
    ''' <param name="pCode"></param>
    Public MustOverride Function Load(ByVal pCode As String) As Boolean

    ''' <summary>
    ''' Save the data to the database
    ''' </summary>
    Public MustOverride Function Save() As Boolean

#End Region

End Class
