''' <summary>
''' Tests drive Form1 through its controls and read its single Label after pumping the message
''' queue, since posted values reach the form only then. One test clicks Post twice; the other posts
''' straight to a second MsgWindow tied to the same form.
''' </summary>
Public Class MsgWindowTests
    Private Shared Function Received(ByVal form As Form1) As String
        Application.DoEvents()
        Return form.Controls.OfType(Of Label)().Single().Text
    End Function

    <Fact>
    Public Sub TheTypedNumberComesBackAsReceived()
        Dim form As New Form1()
        form.Show()
        For Each value As String In {"42", "7"}
            form.Controls.OfType(Of TextBox)().Single().Text = value
            form.Controls.OfType(Of Button)().Single().PerformClick()
            Assert.Equal("Received: " & value, Received(form))
        Next
        form.Close()
    End Sub

    <Fact>
    Public Sub OnlyWmAppReachesTheForm()
        Dim form As New Form1()
        form.Show()
        Dim window As New MsgWindow(form)
        CE.MessageWindow.PostMessage(CE.Message.Create(window.Hwnd, MsgWindow.WM_APP + 1, New IntPtr(5), IntPtr.Zero))
        ' The label still shows only the constructor's text, so WM_APP + 1 changed nothing.
        Assert.Equal("Received:", Received(form))
        CE.MessageWindow.PostMessage(CE.Message.Create(window.Hwnd, MsgWindow.WM_APP, New IntPtr(9), IntPtr.Zero))
        Assert.Equal("Received: 9", Received(form))
        form.Close()
    End Sub
End Class
