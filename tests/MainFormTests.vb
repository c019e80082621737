Public Class MainFormTests
    ' Serves page once on 127.0.0.1, puts its URL into the shown form and clicks Check this page.
    Private Shared Sub CheckPage(ByVal form As MainForm, ByVal page As String)
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim url As String = "http://127.0.0.1:" & CType(probe.LocalEndpoint, Net.IPEndPoint).Port & "/"
        probe.Stop()
        Using listener As New Net.HttpListener()
            listener.Prefixes.Add(url)
            listener.Start()
            Dim serving = Threading.Tasks.Task.Run(
                Sub()
                    Dim context As Net.HttpListenerContext = listener.GetContext()
                    Dim body() As Byte = Text.Encoding.UTF8.GetBytes(page)
                    context.Response.OutputStream.Write(body, 0, body.Length)
                    context.Response.Close()
                End Sub)
            form.Controls("Url").Text = url & "page.html"
            form.Show()
            CType(form.Controls("CheckPage"), Button).PerformClick()
            serving.Wait()
        End Using
    End Sub

    <Fact>
    Public Sub CountsTheWordsBetweenTheStartAndEndStrings()
        Using form As New MainForm()
            CheckPage(form, "<html><body>intro words <div class=""MNPPart""> early end" & vbLf &
                      "<div id=""VSProperty""><p>One <b" & vbLf & "class=""x"" title=""y"">two</b> three</p>" &
                      "<div class=""MNPPart""> words after the end</body></html>")
            Assert.Equal("3", form.Controls("NumberWords").Text)
            CheckPage(form, "<div id=""VSProperty"">  One  two" & vbCrLf & "three" & vbTab & "four " & vbLf & "<div class=""MNPPart"">")
            Assert.Equal("4", form.Controls("NumberWords").Text)
        End Using
    End Sub

    <Fact>
    Public Sub MissingStartStringRaisesAndLeavesTheCountAlone()
        Using form As New MainForm()
            Assert.Throws(Of ArgumentOutOfRangeException)(Sub() CheckPage(form, "<html><body>no start here<div class=""MNPPart""></body></html>"))
            Assert.Equal("", form.Controls("NumberWords").Text)
        End Using
    End Sub
End Class
