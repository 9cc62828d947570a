Option Strict Off
Option Explicit On

''' <summary>
''' The window shown while the program starts.
''' </summary>
Public Class SplashScreen
    Inherits System.Windows.Forms.Form
End Class
