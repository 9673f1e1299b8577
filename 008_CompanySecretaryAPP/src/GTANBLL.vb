''' <summary>
''' The GTAN object MDIMain's Module_Click creates while it launches a module; the module gets the
''' client's GUID (ClientStoreBLL.getClientGUIDValues) and nothing is read from this object.
''' </summary>
Public Class GTANBLL

End Class
