' Stand-in for the QQ client (a host program that cannot be had here). It takes the command line
' that the login engine gives the client, "/START QQUIN:<account> PWDHASH:<hash> /STAT:<code>",
' and shows a window titled with the account and the status, until it is closed or ended. Without
' arguments its window names no account.
Imports System.Windows.Forms

Module Program

    Sub Main(ByVal Args() As String)
        Dim Account As String = String.Empty
        Dim Status As String = String.Empty
        For Each Arg As String In Args
            If Arg.StartsWith("QQUIN:") Then Account = Arg.Substring(6)
            If Arg.StartsWith("/STAT:") Then Status = Arg.Substring(6)
        Next
        Dim Window As New Form
        Window.Text = "QQ"
        If Account.Length > 0 Then Window.Text &= " - " & Account
        If Status.Length > 0 Then Window.Text &= " (STAT:" & Status & ")"
        Window.Controls.Add(New Label With {.Text = Window.Text, .Dock = DockStyle.Fill})
        Application.Run(Window)
    End Sub

End Module
