''' <summary>
''' Holds the individual and business client code settings; creating one builds two clsClientCode
''' objects, type 1 and type 0, and each loads its own database row.
''' </summary>
Public Class ClientCodes

   'Contains Client Codes Object

   Private m_indi As clsClientCode = New clsClientCode(1)
   Private m_corp As clsClientCode = New clsClientCode(0)

   Public Sub New()

   End Sub

   Public ReadOnly Property IndividualCode() As clsClientCode
      Get
         Return m_indi
      End Get
   End Property

   Public ReadOnly Property BusinessCode() As clsClientCode
      Get
         Return m_corp
      End Get
   End Property

End Class
