Public Class MsgWindow
    Inherits Microsoft.WindowsCE.Forms.MessageWindow
    ' Constant used to identify the application's messages.
    Public Const WM_APP As Integer = &H8000
    ''' <summary>
    ''' Receives each forwarded WParam value.
    ''' </summary>
    Dim msgform As Form1
    Public Sub New(ByVal msgform As Form1)
        Me.msgform = msgform
    End Sub
    Protected Overrides Sub WndProc(ByRef msg As Microsoft.WindowsCE.Forms.Message)
        Select Case msg.Msg
            ' Only exactly &H8000 is forwarded; values like WM_APP + 1 go straight to the base
            ' handler.
            Case WM_APP
                ' The app posted a message to the message window.
                msgform.RespondToMessage(msg.WParam.ToInt32())
        End Select

        ' Call the base method.
        MyBase.WndProc(msg)
    End Sub
End Class
