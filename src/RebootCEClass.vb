''' <summary>
''' Holds no members; the reboot logic lives in Module1.
''' </summary>
Public Class RebootCEClass

End Class
