Partial Public Class frm_CombRegister
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Officer types of CVOfficers.OfficerTypeID (CVOfficerTypes) that the company type checks
    ''' look at: a company's officers (secretary, director) and an LLP's members. An alternate
    ''' director is kept as a director.
    ''' </summary>
    Private Enum OfficerType
        Secretary = 1
        Director = 2
        AlternateDirector = Director
        CorporateMember = 7
    End Enum

End Class
