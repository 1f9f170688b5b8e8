''' <summary>
''' Opened from Applications, Twitter, Twitter Auth as a program window on the current desktop. Its
''' Text is what NoExistingText compares with the menu's ObjectText.
''' </summary>
Public Class Twitter_Auth

End Class
