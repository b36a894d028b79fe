''' <summary>
''' Declares a form with no members or behaviour of its own.
''' </summary>
Public Class Splash

End Class
