' Stand-in for the two web hosts that Form1 reads, the rating database and the photo server, which
' these machines can't reach: an HTTP proxy on 127.0.0.1, at the port given on the command line. It
' builds the result page, the record card and the photo from Spieler.txt when they are asked for,
' in the markup that Form1.Search and Form1.ListView1_Click cut apart, as UTF-8.
Public Module DwzServer
    Dim Spieler As New List(Of String())
    Dim Turniere As New List(Of String())

    Sub Main(Args As String())
        Serve(Start(CInt(Args(0))))
    End Sub

    ' Loads the data and listens at the port, a free one for 0.
    Public Function Start(Port As Integer) As Net.Sockets.TcpListener
        For Each Line In IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Spieler.txt"))
            If Line.StartsWith("S;") Then Spieler.Add(Line.Split(";"c))
            If Line.StartsWith("T;") Then Turniere.Add(Line.Split(";"c))
        Next
        Dim Listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, Port)
        Listener.Start()
        Return Listener
    End Function

    Public Sub Serve(Listener As Net.Sockets.TcpListener)
        Do
            Using Client = Listener.AcceptTcpClient(), Stream = Client.GetStream()
                ' Proxy form: "GET http://host/path?query HTTP/1.1", then headers up to a blank line.
                Dim Reader As New IO.StreamReader(Stream)
                Dim Request = Reader.ReadLine().Split(" "c)
                Do Until Reader.ReadLine() = ""
                Loop
                Dim Type = "text/html", Body As Byte() = Nothing
                Try
                    Body = Answer(New Uri(Request(1)), Type)
                Catch ex As Exception
                    ' An unknown player or page is answered with 404.
                End Try
                Dim Head = If(Body Is Nothing, "HTTP/1.1 404 Not Found" & vbCrLf & "Content-Length: 0",
                    "HTTP/1.1 200 OK" & vbCrLf & "Content-Type: " & Type & vbCrLf & "Content-Length: " & Body.Length)
                Dim Bytes = Text.Encoding.ASCII.GetBytes(Head & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                Stream.Write(Bytes, 0, Bytes.Length)
                If Body IsNot Nothing Then Stream.Write(Body, 0, Body.Length)
            End Using
        Loop
    End Sub

    Function Answer(Address As Uri, ByRef Type As String) As Byte()
        Dim Query = Web.HttpUtility.ParseQueryString(Address.Query)
        Select Case Address.AbsolutePath
            Case "/dwz/db/spieler.html"
                Return Html(Ergebnisseite(Query("name")))
            Case "/dwz/db/kartei.html"
                Return Html(Kartei(Spieler.First(Function(s) s(1) = Query("id"))))
            Case "/card.php"
                Dim Id = Spieler.First(Function(s) s(11) = Query("code"))(11)
                Type = "image/png"
                Using Bild As New Drawing.Bitmap(120, 150), Grafik = Drawing.Graphics.FromImage(Bild), Puffer As New IO.MemoryStream
                    Grafik.Clear(Drawing.Color.LightGray)
                    Grafik.DrawString(Id, New Drawing.Font(Drawing.FontFamily.GenericSansSerif, 10), Drawing.Brushes.Black, 20, 65)
                    Bild.Save(Puffer, Drawing.Imaging.ImageFormat.Png)
                    Return Puffer.ToArray()
                End Using
        End Select
        Return Nothing
    End Function

    ' Half points and the umlauts of club names are sent as the entities that Form1 decodes.
    Function Html(Page As String) As Byte()
        Return Text.Encoding.UTF8.GetBytes(Page.Replace("½", "&frac12;"))
    End Function

    Function Zelle(Attribute As String, Value As String) As String
        Return "  <td class=""dwz_tabzeile""" & Attribute & ">" & If(Value = "", "&nbsp;", Value) & "</td>" & vbCrLf
    End Function

    Function Verein(Name As String, ZPS As String) As String
        Name = Name.Replace("ä", "&auml;").Replace("ö", "&ouml;").Replace("ü", "&uuml;")
        Return "<a href=""verein.html?zps=" & ZPS.Split("-"c)(0) & """>" & Name & "</a>"
    End Function

    ' A name matches when it holds every word typed, ignoring case.
    Function Ergebnisseite(Name As String) As String
        Dim Worte = Name.ToLower().Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim Treffer = Spieler.Where(Function(s) Worte.All(Function(w) s(2).ToLower().Contains(w))).ToList()
        Dim Page = "<html><body>" & vbCrLf & "<p>" & Treffer.Count & " Spieler gefunden<br><br>"
        Dim Fuss = vbCrLf & "  <br>Es werden maximal 100 Spieler angezeigt" & vbCrLf
        If Treffer.Count = 0 Then Return Page & Fuss & "</p></body></html>"
        Page &= vbCrLf & "<table>" & vbCrLf & "<tr><th></th><th>Spieler</th><th>Geschlecht</th><th>letzte Auswertung</th><th>DWZ</th><th>ELO</th><th>Verein</th>"
        Const Mitte = " align=""center"""
        For Each s In Treffer
            Page &= "</tr><tr>" & vbCrLf & Zelle("", If(s(5) = "passiv", "P", "")) &
                Zelle("", "<a href=""kartei.html?id=" & s(1) & """>" & s(2) & "</a>") & Zelle(Mitte, s(3)) &
                Zelle(Mitte, s(6)) & Zelle(Mitte, s(7)) & Zelle(Mitte, s(8)) & Zelle("", Verein(s(13), s(14)))
        Next
        Return Page & "</tr><tr>" & vbCrLf & "  <td colspan=""7"" class=""dwz_tabfuss"">" & Fuss & "  </td>" & vbCrLf & "</tr></table></p></body></html>"
    End Function

    Function Paar(Caption As String, Value As String) As String
        Return "        <td class=""dwz_kartei"">" & Caption & "</td>        <td class=""dwz_kartei""><b>" & Value & "</b></td>"
    End Function

    ' Personal data in rows of three caption and value pairs; a second club adds a row after the
    ' first, and a player without a FIDE-ID has no international rows, only the DWZ. Then the
    ' tournaments, one row each.
    Function Kartei(s As String()) As String
        Dim Paare As New List(Of String) From {Paar("Name", s(2)), Paar("Geschlecht", s(3)), Paar("Geburtsjahr", s(4)),
            Paar("Verein", Verein(s(13), s(14))), Paar("ZPS", s(14)), Paar("Status", s(5))}
        If s.Length > 15 Then Paare.AddRange({Paar("Verein", Verein(s(15), s(16))), Paar("ZPS", s(16)), Paar("Status", s(5))})
        If s(11) = "" Then
            Paare.Add(Paar("DWZ", s(7)))
        Else
            Paare.AddRange({Paar("ELO", s(8)), Paar("Partien", s(9)), Paar("Titel", s(10)), Paar("DWZ", s(7)),
                Paar("FIDE-ID", "<a href=""http://ratings.fide.com/card.php?code=" & s(11) & """>" & s(11) & "</a>"), Paar("Land", s(12))})
        End If
        Dim Page = "<html><body>" & vbCrLf & "<p>Stand: letzte Auswertung " & s(6) & "</p>" & vbCrLf & "<table>" & vbCrLf
        For i = 0 To Paare.Count - 1 Step 3
            Page &= "      <tr>" & vbCrLf & String.Concat(Paare.Skip(i).Take(3)) & vbCrLf & "      </tr>" & vbCrLf
        Next
        Page &= "</table>" & vbCrLf & "<table>" & vbCrLf & "<tr><th>Nr.</th><th>Code</th><th>Turnier</th><th>Punkte</th><th>Partien</th><th>We</th><th>Gegner</th><th>Leistung</th><th>DWZ</th>" & vbCrLf
        Const Mitte = " align=""center"""
        Dim Nr = 0
        For Each t In Turniere.Where(Function(x) x(1) = s(1))
            Nr += 1
            Page &= "      </tr><tr class=""zeile"">" & vbCrLf & Zelle(Mitte, CStr(Nr)) & Zelle("", t(2)) &
                Zelle("", "<a href=""turnier.html?code=" & t(2) & """>" & t(3) & "</a>") & Zelle(Mitte, t(4)) & Zelle(Mitte, t(5)) &
                Zelle(Mitte, t(6)) & Zelle(Mitte, t(7)) & Zelle(Mitte, t(8)) & Zelle("", "<b>" & t(9) & "</b>")
        Next
        Return Page & "      </tr><tr>" & vbCrLf & "        <td class=""dwz_tabfuss"" colspan=""9"">" & vbCrLf & "        <p align=""left""><br>" & vbCrLf &
            "        </p></td>" & vbCrLf & "      </tr>" & vbCrLf & "</table>" & vbCrLf & "<p>Plazierungen</p></body></html>"
    End Function
End Module
