Partial Public Class frm_CombRegister
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' CheckSave modes by purpose: NO_SAVE asks Yes/No/Cancel (mode 0), SAVE_AS saves without
    ''' asking (mode 2).
    ''' </summary>
    Private Enum Save_Type
        NO_SAVE = 0
        SAVE_AS = 2
    End Enum

    ''' <summary>
    ''' CheckSave mode before a job is added or a program is started: changes must be saved to go
    ''' on (mode 1, Yes/No).
    ''' </summary>
    Private Enum Changes
        OK = 1
    End Enum

    ''' <summary>
    ''' CheckSave mode before the Openspace log opens (mode 1, Yes/No).
    ''' </summary>
    Private Enum Check
        OpenSpace = 1
    End Enum

End Class
