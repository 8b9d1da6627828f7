' Stand-in for AxShockwaveFlashObjects.AxShockwaveFlash (the Flash player ActiveX wrapper), which is not available here.
' Form2 only declares a field of this type; the player is never created, so the type is empty.
Namespace Global.AxShockwaveFlashObjects
    Public Class AxShockwaveFlash
    End Class
End Namespace
