''' <summary>
''' 密码框
''' </summary>
Public Class PasswordTextBox
    Inherits TextBox
End Class
