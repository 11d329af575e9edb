''' <summary>
''' Main window: posts the typed number to its message window as WM_APP and shows each value
''' that MsgWindow hands back through RespondToMessage.
''' </summary>
Public Class Form1
    Inherits Form

    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Button1 As Button
    ' Kept for the life of the form, so its handle stays valid for PostMessage.
    Dim msgWindow As MsgWindow

    Public Shared Sub Main()
        Application.Run(New Form1())
    End Sub

    Public Sub New()
        Label1 = New Label()
        TextBox1 = New TextBox()
        Button1 = New Button()
        Label1.Location = New Point(16, 16)
        Label1.Size = New Size(208, 24)
        Label1.Text = "Received:"
        TextBox1.Location = New Point(16, 56)
        TextBox1.Size = New Size(104, 22)
        Button1.Location = New Point(136, 56)
        Button1.Size = New Size(88, 24)
        Button1.Text = "Post"
        ClientSize = New Size(242, 112)
        Controls.Add(Label1)
        Controls.Add(TextBox1)
        Controls.Add(Button1)
        Text = "SetConfig"
        msgWindow = New MsgWindow(Me)
    End Sub

    Public Sub RespondToMessage(ByVal value As Integer)
        Label1.Text = "Received: " & value
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        Microsoft.WindowsCE.Forms.MessageWindow.PostMessage(Microsoft.WindowsCE.Forms.Message.Create(
            msgWindow.Hwnd, MsgWindow.WM_APP, New IntPtr(CInt(Val(TextBox1.Text))), IntPtr.Zero))
    End Sub
End Class
