Namespace Global.AEShared

    ''' <summary>
    ''' What the communications program asks of the product that linked to it: its employee list,
    ''' the ticking of employees and the making of their letters. It lives in the program because
    ''' PrintOut reports to the program's own progress form.
    ''' </summary>
    Public Interface IContext

        Property ApplicationSettings() As absApplicationSettings
        Property LogfileHandler() As absKLogFile
        Property TemplateHandler() As absTemplates
        Property Company() As absCompany

        ''' <summary>
        ''' Loads and shows the list of employees.
        ''' </summary>
        Sub Show()
        Sub SelectAll()
        Sub DeSelectAll()
        ''' <summary>
        ''' True when at least one employee is ticked.
        ''' </summary>
        Function Selected() As Boolean
        ''' <summary>
        ''' Makes a letter from the template for each ticked employee, reporting to the progress form.
        ''' </summary>
        Sub PrintOut(ByVal TemplatePath As String, ByRef m_Prb As Global.PridaVia.frmProgress)

    End Interface

End Namespace
