''' <summary>
''' Fetches the page at the address in Url with a GET request, reads the whole response as UTF-8
''' text, and keeps the part from StartString up to the first EndString after it. Tags are then
''' stripped and the remaining words are counted into NumberWords. A request failure or a missing
''' marker shows a message box and leaves the count unchanged.
''' </summary>
Public Class MainForm
    Private Sub CheckPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckPage.Click
        Dim strContents As String = String.Empty
        Dim resp As Net.WebResponse
        Try
            Dim req As Net.WebRequest = Net.WebRequest.Create(Url.Text)
            req.Method = "GET"
            resp = req.GetResponse()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            ' Exiting here means resp is assigned whenever the code below uses it.
            Exit Sub
        End Try
        Dim stream As IO.Stream = resp.GetResponseStream()
        Dim encoding As System.Text.Encoding = System.Text.Encoding.GetEncoding("utf-8")
        Dim streamReader As New IO.StreamReader(stream, encoding)
        Console.WriteLine(ControlChars.Cr + "Response stream received")
        Dim buffer(256) As Char
        ' Read returns 0 only at the end of the stream, which ends the loop.
        Dim count As Integer = streamReader.Read(buffer, 0, 256)
        Console.WriteLine("HTML..." & ControlChars.Lf & ControlChars.Cr)
        Do While count > 0
            strContents += New String(buffer, 0, count)
            count = streamReader.Read(buffer, 0, 256)
        Loop
        resp.Close()
        ' An empty start string is found at index 0, so the whole page is kept.
        If strContents.IndexOf(StartString.Text) < 0 Then
            MsgBox("The page does not contain the start search string.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' The marker itself is kept.
        strContents = strContents.Substring(strContents.IndexOf(StartString.Text), strContents.Length - strContents.IndexOf(StartString.Text))
        ' End marker is sought only after the start and is cut off.
        If strContents.IndexOf(EndString.Text) < 0 Then
            MsgBox("The page does not contain the end search string after the start search string.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        strContents = strContents.Substring(0, strContents.IndexOf(EndString.Text))

        Dim CleanedHTML As String
        Dim Results() As String

        ' \n is needed because . skips line breaks, so tags can span lines.
        CleanedHTML = System.Text.RegularExpressions.Regex.Replace(strContents, "<(.|\n)*?>", String.Empty)

        ' For example, "<p>two" + Lf + "words</p>" becomes "two" + Lf + "words", which splits into
        ' 2 entries.
        Results = CleanedHTML.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)

        ' The Integer count is converted to text implicitly.
        NumberWords.Text = Results.Length

    End Sub
End Class
