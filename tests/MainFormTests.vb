''' <summary>
''' Tests drive MainForm end to end. CheckPage serves one HTML page from a local HttpListener, types
''' its URL into the Url box and passes control to ClickCheckPage. ClickCheckPage shows the form,
''' clicks CheckPage, and uses a timer to close and record any other open form, such as a message
''' box. The tests then read NumberWords.
''' </summary>
Public Class MainFormTests
    ' Serves page once on 127.0.0.1, puts its URL into the shown form and clicks Check this page.
    ' Gives the title of the message box that the click shows, or Nothing.
    Private Shared Function CheckPage(ByVal form As MainForm, ByVal page As String) As String
        ' Port 0 makes the system pick a free loopback port; the probe is stopped at once so
        ' HttpListener can bind that port.
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim url As String = "http://127.0.0.1:" & CType(probe.LocalEndpoint, Net.IPEndPoint).Port & "/"
        probe.Stop()
        Using listener As New Net.HttpListener()
            listener.Prefixes.Add(url)
            listener.Start()
            ' The background task answers exactly one request, and Wait below rethrows any failure
            ' it had.
            Dim serving = Threading.Tasks.Task.Run(
                Sub()
                    Dim context As Net.HttpListenerContext = listener.GetContext()
                    Dim body() As Byte = Text.Encoding.UTF8.GetBytes(page)
                    context.Response.OutputStream.Write(body, 0, body.Length)
                    context.Response.Close()
                End Sub)
            form.Controls("Url").Text = url & "page.html"
            CheckPage = ClickCheckPage(form)
            serving.Wait()
        End Using
    End Function

    ' Shows the form, clicks Check this page, and closes and gives the title of a message box it shows.
    Private Shared Function ClickCheckPage(ByVal form As MainForm) As String
        Dim shown As String = Nothing
        ' Timer ticks run on the UI thread, so they can fire during the modal loop of a message
        ' box that PerformClick opened.
        Dim closer As New Timer() With {.Interval = 100}
        AddHandler closer.Tick,
            Sub()
                For Each open As Form In Application.OpenForms.Cast(Of Form).ToArray()
                    ' If several forms are open, the last one closed gives the title.
                    If open IsNot form Then shown = open.Text : open.Close()
                Next
            End Sub
        form.Show()
        closer.Start()
        CType(form.Controls("CheckPage"), Button).PerformClick()
        closer.Dispose()
        Return shown
    End Function

    <Fact>
    Public Sub CountsTheWordsBetweenTheStartAndEndStrings()
        Using form As New MainForm()
            ' Only "One two three", between the VSProperty div and the next MNPPart div, counts as
            ' three words; the b tag split by a newline adds none.
            CheckPage(form, "<html><body>intro words <div class=""MNPPart""> early end" & vbLf &
                      "<div id=""VSProperty""><p>One <b" & vbLf & "class=""x"" title=""y"">two</b> three</p>" &
                      "<div class=""MNPPart""> words after the end</body></html>")
            Assert.Equal("3", form.Controls("NumberWords").Text)
            ' Runs of spaces, CRLF, tab and LF each separate words, giving 4.
            CheckPage(form, "<div id=""VSProperty"">  One  two" & vbCrLf & "three" & vbTab & "four " & vbLf & "<div class=""MNPPart"">")
            Assert.Equal("4", form.Controls("NumberWords").Text)
        End Using
    End Sub

    <Fact>
    Public Sub MissingSearchStringsAndBadUrlsAreReportedAndLeaveTheCountAlone()
        Using form As New MainForm()
            Assert.NotNull(CheckPage(form, "<html><body>no start here<div class=""MNPPart""></body></html>"))
            Assert.NotNull(CheckPage(form, "<html><body><div class=""MNPPart""><div id=""VSProperty"">no end after the start</body></html>"))
            form.Controls("Url").Text = "not a url"
            Assert.NotNull(ClickCheckPage(form))
            ' None of the three failed checks wrote a count.
            Assert.Equal("", form.Controls("NumberWords").Text)
        End Using
    End Sub
End Class
