' A stand-in for the exchange's disclosure site and for the maker's update server, which no
' machine here reaches. Usage: mono DiscloStub.exe PORT DATA_FOLDER
' It listens on 127.0.0.1:PORT. I_list_PPP_YYYYMMDD.html is built from DATA_FOLDER/YYYYMMDD.tsv,
' one disclosure a line: time, code, name, title, PDF file, XBRL, exchange, history, tab-separated.
' Any other name is served as that file of DATA_FOLDER, or answered with 404.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions

Module DiscloStub

    Private Const ROWS_PER_PAGE As Integer = 100

    Sub Main(args As String())
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        Do
            Dim ctx As HttpListenerContext = listener.GetContext()
            Try
                Answer(ctx, args(1))
            Catch ex As Exception
                Console.Error.WriteLine(ex.Message)
            End Try
            ctx.Response.Close()
        Loop
    End Sub

    Private Sub Answer(ctx As HttpListenerContext, dataDir As String)
        Dim name As String = Path.GetFileName(ctx.Request.Url.AbsolutePath)
        Dim m As Match = Regex.Match(name, "^I_list_(\d{3})_(\d{8})\.html$")
        Dim body As Byte()
        If m.Success Then
            body = Encoding.UTF8.GetBytes(ListPage(dataDir, CInt(m.Groups(1).Value), m.Groups(2).Value))
            ctx.Response.ContentType = "text/html; charset=utf-8"
        ElseIf name <> "" AndAlso File.Exists(Path.Combine(dataDir, name)) Then
            body = File.ReadAllBytes(Path.Combine(dataDir, name))
        Else
            ctx.Response.StatusCode = 404
            Return
        End If
        ctx.Response.OutputStream.Write(body, 0, body.Length)
    End Sub

    Private Function ListPage(dataDir As String, page As Integer, day As String) As String
        Dim tsv As String = Path.Combine(dataDir, day & ".tsv")
        Dim rows As String() = {}
        If File.Exists(tsv) Then rows = File.ReadAllLines(tsv, Encoding.UTF8).Where(Function(l) l.Trim <> "").ToArray()
        If rows.Length = 0 Then
            Return "<html><body><div>" & day.Substring(0, 4) & "年" & day.Substring(4, 2) & "月" & day.Substring(6, 2) & "日に開示された情報はありません</div></body></html>"
        End If

        Dim sb As New StringBuilder("<html><body><div class=""kaijiSum"">全" & rows.Length & "件</div><table>" & vbLf)
        For r As Integer = (page - 1) * ROWS_PER_PAGE To Math.Min(page * ROWS_PER_PAGE, rows.Length) - 1
            Dim f As String() = rows(r).Split(ControlChars.Tab)
            Dim eo As String = If(r Mod 2 = 0, "odd", "even")
            sb.Append("<tr>")
            sb.Append("<td class=""" & eo & "new-L kjTime"" noWrap>" & f(0) & "</td>")
            sb.Append("<td class=""" & eo & "new-M kjCode"" noWrap>" & f(1) & "</td>")
            sb.Append("<td class=""" & eo & "new-M kjName"" noWrap>" & f(2) & "</td>")
            sb.Append("<td class=""" & eo & "new-M kjTitle"" align=""left""><a href=""" & f(4) & """ target=""_blank"">" & f(3) & "</a></td>")
            sb.Append("<td class=""" & eo & "new-M kjXbrl"" noWrap align=""center"">" & f(5) & "</td>")
            sb.Append("<td class=""" & eo & "new-M kjPlace"" noWrap align=""left"">" & f(6) & "</td>")
            sb.Append("<td class=""" & eo & "new-R kjHistroy"" align=""left"">" & f(7) & "</td>")
            sb.Append("</tr>" & vbLf)
        Next
        Return sb.Append("</table></body></html>").ToString()
    End Function

End Module
