''' <summary>
''' The main window's background picture, shown as an MDI child behind the screens.
''' </summary>
Public Class BackImage
End Class
