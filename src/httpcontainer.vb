' The program's own HTTP fetcher: one GET of url, through proxy ("host:port") when set.
Public Class httpcontainer

    Public url As String = ""
    Public proxy As String = ""
    Public useragent As String = ""
    Public html As String = ""
    Public response As Integer = 0

    ''' <summary>
    ''' Fills j and returns it: html holds the body, response the status code. On any failure
    ''' html is "", and response the HTTP status, or -100 on a timeout. It never throws.
    ''' </summary>
    Public Function do_GET(j As httpcontainer, referer As String, cookie As String, ajax As Boolean, useGZ As Boolean) As httpcontainer
        j.html = ""
        j.response = 0
        Try
            Dim web As System.Net.HttpWebRequest = System.Net.WebRequest.Create(j.url)
            If Not j.proxy = "" Then
                web.Proxy = New System.Net.WebProxy(New System.Uri("http://" & j.proxy))
            End If
            If Not j.useragent = "" Then
                web.UserAgent = j.useragent
            End If
            If Not referer = "" Then
                web.Referer = referer
            End If
            If Not cookie = "" Then
                web.Headers.Add(System.Net.HttpRequestHeader.Cookie, cookie)
            End If
            If ajax Then
                web.Headers.Add("X-Requested-With", "XMLHttpRequest")
            End If
            If useGZ Then
                web.AutomaticDecompression = System.Net.DecompressionMethods.GZip Or System.Net.DecompressionMethods.Deflate
            End If
            Using web_response As System.Net.HttpWebResponse = web.GetResponse
                j.response = web_response.StatusCode
                Using sr As New System.IO.StreamReader(web_response.GetResponseStream)
                    j.html = sr.ReadToEnd
                End Using
            End Using
        Catch ex As System.Net.WebException
            If ex.Status = System.Net.WebExceptionStatus.Timeout Then
                j.response = -100
            ElseIf ex.Response IsNot Nothing Then
                j.response = CType(ex.Response, System.Net.HttpWebResponse).StatusCode
            End If
        Catch ex As Exception
        End Try
        Return j
    End Function

End Class
