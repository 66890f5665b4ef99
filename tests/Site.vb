Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the started site (README's start command) over HTTP through nginx as a browser would:
''' cookies, GET, and post backs that carry the page's hidden fields with __EVENTTARGET.
''' </summary>
Public Class Site
    Public Const Root As String = "http://127.0.0.1:8080/"
    Private ReadOnly Cookies As New CookieContainer()
    Public Page As String = ""
    Public Location As String

    Public Shared Function LoggedIn() As Site
        Dim s As New Site()
        s.Open("account/login.aspx")
        s.PostBack("account/login.aspx", "btnLoginID", "", "inpUserID", "admin", "inpClaveID", "admin123")
        Assert.Equal("/index.aspx", s.Location)
        Return s
    End Function

    Public Function Open(path As String) As String
        Return Send(path, Nothing)
    End Function

    ''' <summary>Posts the current page back to path; fields are pairs of name and value.</summary>
    Public Function PostBack(path As String, target As String, argument As String, ParamArray fields() As String) As String
        Dim values As New Dictionary(Of String, String)
        For Each m As Match In Regex.Matches(Page, "<input type=""hidden"" name=""([^""]+)"" id=""[^""]*"" value=""([^""]*)""")
            values(m.Groups(1).Value) = WebUtility.HtmlDecode(m.Groups(2).Value)
        Next
        values("__EVENTTARGET") = target
        values("__EVENTARGUMENT") = argument
        For i = 0 To fields.Length - 1 Step 2
            values(fields(i)) = fields(i + 1)
        Next
        Return Send(path, String.Join("&", values.Select(Function(kv) Uri.EscapeDataString(kv.Key) & "=" & Uri.EscapeDataString(kv.Value))))
    End Function

    Private Function Send(path As String, body As String) As String
        Dim req = CType(WebRequest.Create(Root & path), HttpWebRequest)
        req.CookieContainer = Cookies
        req.AllowAutoRedirect = False
        req.Timeout = 180000
        If body IsNot Nothing Then
            req.Method = "POST"
            req.ContentType = "application/x-www-form-urlencoded"
            Dim data = Encoding.UTF8.GetBytes(body)
            Using stream = req.GetRequestStream()
                stream.Write(data, 0, data.Length)
            End Using
        End If
        Dim res As HttpWebResponse
        Try
            res = CType(req.GetResponse(), HttpWebResponse)
        Catch ex As WebException When ex.Response IsNot Nothing
            res = CType(ex.Response, HttpWebResponse)
        End Try
        Using res
            Location = res.Headers("Location")
            Page = New StreamReader(res.GetResponseStream()).ReadToEnd()
        End Using
        Return Page
    End Function

    ''' <summary>The decoded text inside the element with this id (a span, a textarea).</summary>
    Public Function Text(id As String) As String
        Dim m = Regex.Match(Page, "id=""" & id & """[^>]*>([^<]*)<")
        Assert.True(m.Success, "no element " & id)
        Return WebUtility.HtmlDecode(m.Groups(1).Value)
    End Function

    ''' <summary>The decoded value of the input with this id.</summary>
    Public Function Value(id As String) As String
        Dim tag = Regex.Match(Page, "<input[^>]* id=""" & id & """[^>]*>")
        Assert.True(tag.Success, "no input " & id)
        Return WebUtility.HtmlDecode(Regex.Match(tag.Value, " value=""([^""]*)""").Groups(1).Value)
    End Function

    ''' <summary>The first column of a query on the project's MariaDB database, read with the mariadb client.</summary>
    Public Shared Function Query(sql As String) As String
        Dim info As New ProcessStartInfo("mariadb", "-N -B VipLoungeAdm") With {
            .RedirectStandardInput = True, .RedirectStandardOutput = True, .UseShellExecute = False}
        Using p = Process.Start(info)
            p.StandardInput.WriteLine(sql)
            p.StandardInput.Close()
            Dim result = p.StandardOutput.ReadToEnd().TrimEnd()
            p.WaitForExit()
            Return result
        End Using
    End Function
End Class
