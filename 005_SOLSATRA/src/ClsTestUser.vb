Public Class ClsTestUser
End Class
