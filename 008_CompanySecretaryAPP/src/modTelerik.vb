' Stub hooks for feature tracking: with the conditional constant SwitchedOn False every method
' body compiles to nothing, and the Start and Stop methods also test the private field SwitchedOn.
#Const SwitchedOn = False
Module modTelerik

   Private SwitchedOn As Boolean = False


   Public Sub StartMonitoring(ByVal AnalyticsProductID As String)
#If SwitchedOn Then


#End If
   End Sub

   Public Sub TrackFeature(ByVal Feature As String)
#If SwitchedOn Then

#End If

   End Sub

   Public Sub TrackFeatureValue(ByVal Feature As String, ByVal Value As Long)
#If SwitchedOn Then

#End If

   End Sub

   Public Sub TrackFeatureStart(ByVal Feature As String)
      If SwitchedOn Then
#If SwitchedOn Then

#End If
      End If

   End Sub

   Public Sub TrackFeatureStop(ByVal Feature As String)
      If SwitchedOn Then
#If SwitchedOn Then

#End If
      End If

   End Sub


End Module
