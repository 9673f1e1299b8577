''' <summary>
''' One document made for one employee: which template, when, by whom, and where it was saved.
''' </summary>
Public Class KLogFileEntry

    Public Property RefNo As Int64
    Public Property Emp_RefNo As Int64
    Public Property Template As String = String.Empty
    Public Property DateCreated As Date
    Public Property CreatedBy As String = String.Empty
    Public Property Location As String = String.Empty
    Public Property StageNumber As Int64
    Public Property StageText As String = String.Empty
    Public Property sFilename As String = String.Empty

    ''' <summary>
    ''' A new entry with no stage.
    ''' </summary>
    Sub New(pRefNo As Int64, pEmp_RefNo As Int64, pTemplate As String, pDateCreated As Date, pCreatedBy As String, pLocation As String, pFilename As String)
        Me.New(pRefNo, pEmp_RefNo, pTemplate, pDateCreated, pCreatedBy, pLocation, 0, "", pFilename)
    End Sub

    Sub New(pRefNo As Int64, pEmp_RefNo As Int64, pTemplate As String, pDateCreated As Date, pCreatedBy As String, pLocation As String, pStageNumber As Int64, pStageText As String, pFilename As String)
        RefNo = pRefNo
        Emp_RefNo = pEmp_RefNo
        Template = pTemplate
        DateCreated = pDateCreated
        CreatedBy = pCreatedBy
        Location = pLocation
        StageNumber = pStageNumber
        StageText = pStageText
        sFilename = pFilename
    End Sub

End Class
