''' <summary>
''' Shown in place of the new-profile dialog when no further profile may be made. OK closes it.
''' </summary>
Public Class Upgrade

End Class
