Imports System.ComponentModel.DataAnnotations

Public Class EntityValidationResult
    Public Property Errors() As IList(Of ValidationResult)
        Get
            Return m_Errors
        End Get
        Private Set(ByVal value As IList(Of ValidationResult))
            m_Errors = value
        End Set
    End Property
    Private m_Errors As IList(Of ValidationResult)
    Public ReadOnly Property HasError() As Boolean
        Get
            Return Errors.Count > 0
        End Get
    End Property

    Public Sub New(Optional ByVal errors__1 As IList(Of ValidationResult) = Nothing)
        ' A Nothing list is replaced by an empty one, so HasError can read Errors.Count without a
        ' null check.
        Errors = If(errors__1, New List(Of ValidationResult)())
    End Sub
End Class
''' <summary>
''' Validates model classes
''' </summary>
Public Class EntityValidator(Of t)
    Public Function Validate(ByVal entity As t) As EntityValidationResult
        Dim validationResults = New List(Of ValidationResult)()
        Dim validationContext = New ValidationContext(entity, Nothing, Nothing)
        ' Passing True checks all validation attributes on every property, not only Required; the
        ' collected list carries the outcome.
        Validator.TryValidateObject(entity, validationContext, validationResults, True)

        Return New EntityValidationResult(validationResults)
    End Function
End Class
''' <summary>
''' Expose Validation Helper
''' </summary>
Public Class ValidationHelper
    Public Shared Function ValidateEntity(Of t)(ByVal entity As t) As EntityValidationResult
        Return New EntityValidator(Of t)().Validate(entity)
    End Function
End Class
''' <summary>
''' Returns the validation errors of an object
''' </summary>
Public Class clsValidator
    ''' <summary>
    ''' Despite its name, this returns the error list, and an empty list means the object passed.
    ''' With T typed as Object, the attributes of the instance's runtime type are still the ones
    ''' checked.
    ''' </summary>
    Public Shared Function IsValid(ByVal T As Object) As List(Of System.ComponentModel.DataAnnotations.ValidationResult)
        Dim Results = ValidationHelper.ValidateEntity(T)
        Return Results.Errors
    End Function
End Class
