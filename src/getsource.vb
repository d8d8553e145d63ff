' Downloads a web page as text with an HTTP GET, optionally through a proxy with credentials, and
' returns the body as a string. Any failure returns the string "False" rather than throwing, so
' callers must test for that value.
Imports System.Net
Imports System.IO
Imports System.Net.Dns
Imports System.Text
Module getsource
    Public Function GetHTMLPage(ByVal URL As String, Optional ByVal UseProxy As Boolean = False, Optional ByVal ProxyAddress As String = "", Optional ByVal ProxyPort As Integer = Nothing, Optional ByVal UserName As String = "", Optional ByVal PassWord As String = "", Optional ByVal Domain As String = "") As String
        Try
            Dim webReq As WebRequest = Net.WebRequest.Create(URL)
            If UseProxy = True Then
                Dim locProxy As New WebProxy(ProxyAddress, ProxyPort)
                Dim objNetworkCred As NetworkCredential

                ' A non-empty Domain selects the domain-qualified credential; otherwise only user
                ' name and password are sent to the proxy.
                If Not (Domain = "") Then
                    objNetworkCred = New NetworkCredential(UserName, PassWord, Domain)

                Else
                    objNetworkCred = New NetworkCredential(UserName, PassWord)

                End If
                locProxy.Credentials = objNetworkCred
                webReq.Proxy = locProxy
            End If
            webReq.Method = "GET"
            ' 20000 milliseconds is 20 seconds; a timeout throws and ends in the "False" result
            ' below.
            webReq.Timeout = 20000
            Using webresp As WebResponse = webReq.GetResponse()
                ' The body is decoded as UTF-8 whatever charset the server declares.
                Using sr As New StreamReader(webresp.GetResponseStream, Encoding.UTF8)
                    Return sr.ReadToEnd()
                End Using
            End Using
        Catch ex As Exception
            ' Invalid URLs, network errors and timeouts all collapse into this same value.
            Return "False"
        End Try
    End Function


End Module
