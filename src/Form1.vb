''' <summary>
''' Searches an online rating database by player name, lists the matches, and on a click loads the
''' chosen player's card page into the Karteikarte form. The search runs on a worker thread started
''' by the button or by Enter; it fetches the result page through GetSource.GetHTMLPage, cuts out
''' the text between two markers, splits it into rows and cells by turning known HTML fragments into
''' "$" and "@", and fills ListView1 and Link through Invoke. Link is the shared state: entry n
''' (1-based) is the relative address for ListView1 item n-1, so both must be filled in the same
''' order. The click handler fetches that address, parses the card into labels, a results list and
''' two chart series, then shows the card form.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Relative card address per listed player, 1-based and parallel to the rows of ListView1;
    ''' Search empties and refills it together with the list.
    ''' </summary>
    Dim Link As New Collection
    ''' <summary>
    ''' Raw HTML of the card page fetched by the last list click.
    ''' </summary>
    Dim KarteiEintrag As String
    ''' <summary>
    ''' Non-empty row pieces of the card's second table; Ergebnisse2 holds the same pieces with each
    ''' cell marker turned into "@" and the first piece removed.
    ''' </summary>
    Dim Ergebnisse As New Collection
    Dim Ergebnisse2 As New Collection
    ''' <summary>
    ''' One value per parsed result row, taken from cell 9 before the first "-" or "0" when that is
    ''' empty; plotted as the "DWZ" chart series.
    ''' </summary>
    Dim DWZs As New Collection
    ''' <summary>
    ''' Cleaned cell 8 per result row, empty strings included so that list positions stay equal to
    ''' row numbers for the chart.
    ''' </summary>
    Dim Leistung As New Collection
    ''' <summary>
    ''' Cleaned cell 3 of each result row, reduced to its link text when it holds a link.
    ''' </summary>
    Dim Turnier As New Collection
    ''' <summary>
    ''' The one search worker; both start paths create a new thread only when this is Nothing or
    ''' finished, so those handlers never run two searches at once.
    ''' </summary>
    Dim Thread As System.Threading.Thread

    ''' <summary>
    ''' Runs on the worker thread, so every control read or write goes through Invoke, which runs
    ''' the delegate on the UI thread and waits for it. The inputs are disabled first and enabled
    ''' again at the end, so no second search can be typed while this one parses.
    ''' </summary>
    Private Sub Search()

        Invoke(Sub() UltraButton1.Enabled = False)
        Invoke(Sub() txtKeyword.Enabled = False)

        ' Both lists are cleared before the fetch so old rows never sit next to the new Link
        ' entries.
        Invoke(Sub() My.Forms.Karteikarte.ListView1.Items.Clear())
        Invoke(Sub() ListView1.Items.Clear())
        Invoke(Sub() txtDescription.Text = "")

        Dim IntBegin As Integer
        Dim IntEnd As Integer
        Dim IntLen As Integer

        Dim Liste() As Object
        Dim Eintrag As Object
        Dim Suchworte As Object
        Dim Suchbegriff As Object

        Dim Seite As String
        Dim tag As String

        Dim Items As Collection

        Dim s_Neu As Collection
        Dim s_Link As Collection
        Dim s_Name As Collection
        Dim s_Geschlecht As Collection
        Dim s_Letzt As Collection
        Dim Zeilen As Collection
        Dim s_VereinLinks As Collection

        Dim i As Integer

        Dim Teile() As Object
        Dim Teile2() As Object
        Dim Teile3() As Object

        ' Invoke with a Function returns the value read on the UI thread, here the keyword text as
        ' an Object.
        Suchbegriff = Invoke(Function() txtKeyword.Text)
        Suchworte = BlanksReplacer.ReplaceBlanks(Suchbegriff.ToString)
        ' The fetch blocks this worker thread only; the form stays responsive while it waits.
        Seite = GetSource.GetHTMLPage("http://www.schachbund.de/dwz/db/spieler.html?name=" & Suchworte.ToString & "&x=0&y=0", False, "", 0, "", "", "")
        s_Neu = New Collection
        s_Link = New Collection
        s_Name = New Collection
        s_Geschlecht = New Collection
        s_Letzt = New Collection
        s_VereinLinks = New Collection
        Items = New Collection
        Zeilen = New Collection

        s_Neu.Clear()
        s_Link.Clear()
        s_Name.Clear()
        s_Geschlecht.Clear()
        s_Letzt.Clear()
        s_VereinLinks.Clear()
        ' Link is cleared on the UI thread, the same thread where the click handler reads it.
        Invoke(Sub() Link.Clear())

        ' Like with leading and trailing "*" matches the marker anywhere in the page; the message
        ' box is shown, but parsing still goes on over the same page.
        If Seite Like "*Die Datenbank ist &uuml;berlastet.*" Then
            MsgBox("Die Datenbank ist zur Zeit überlastet")

        End If

        ' InStr is 1-based and gives 0 when a marker is absent, while Substring below is 0-based.
        ' With "Spieler gefunden" found at position 120, Substring(120, …) starts at 0-based index
        ' 120, the "p" after the "S", which is why "pieler gefunden<br><br>" is removed later.
        IntBegin = InStr(Seite, "Spieler gefunden")
        IntEnd = InStr(Seite, "100 Spieler angezeigt")
        ' The cut covers 0-based indices IntBegin to IntEnd-1, so it also takes the "1" that
        ' starts "100 Spieler angezeigt"; that is why the removed text ends in "maximal 1".
        IntLen = IntEnd - IntBegin

        ' Without the start marker nothing is listed and no message is given.
        If Not IntBegin = 0 Then
            ' A missing end marker gives IntEnd 0 and so a negative length, as does an end marker
            ' placed before the start marker.
            If IntLen < 0 Then
                Invoke(Sub() txtDescription.Text = "No description available")
            Else
                tag = Seite.Substring(IntBegin, IntLen)
                ' Row boundaries become "$" for the split below; a "$" inside the page text would
                ' split there as well.
                tag = Replace(tag, "</tr><tr>", "$")
                tag = Replace(tag, "pieler gefunden<br><br>", "")
                tag = Replace(tag, "  </td>", "")
                tag = Replace(tag, "  <td colspan=" & Chr(34) & "7" & Chr(34) & " class=" & Chr(34) & "dwz_tabfuss" & Chr(34) & ">", "")
                tag = Replace(tag, "  <br>Es werden maximal 1", "")
                tag = tag.Trim
                Invoke(Sub() txtDescription.Text = tag)
                Liste = tag.Split("$")
                i = 0

                ' The index i runs alongside For Each so each piece is checked by position; only
                ' non-empty pieces are added, with no key.
                For Each Eintrag In Liste
                    If Not Liste(i).ToString = "" Then
                        Items.Add(Liste(i),)
                    End If

                    i = i + 1
                Next

                For Each Eintrag In Items
                    ' Each cell start becomes "@", so a row split on "@" yields part 0 as the text
                    ' before the first cell and parts 1 to 7 as the cells in page order.
                    Eintrag = Replace(Eintrag, "  <td class=" & Chr(34) & "dwz_tabzeile" & Chr(34), "@")
                    Zeilen.Add(Eintrag,)
                Next

                ' Zeilen is empty only when the cut text held no non-empty piece.
                If Zeilen.Count = 0 Then
                    MsgBox("Spieler nicht gefunden")
                Else

                    ' Collection indices start at 1, so this drops the first piece, the text
                    ' before the first row separator; only the pieces after it are parsed as
                    ' player rows.
                    Zeilen.Remove(1)

                    For Each Eintrag In Zeilen
                        ' Every remaining row must split into at least eight parts, or the
                        ' indexing below throws.
                        Teile2 = Eintrag.ToString.Split("@")

                        ' Cell 2 has the form ><a href="x.html">Name</a></td>; turning the quote
                        ' and ">" into "@" gives Teile3(0) as ><a href="x.html and Teile3(1) as
                        ' Name</a></td>, which the next steps reduce to x.html and Name.
                        Teile2(2) = Replace(Teile2(2), Chr(34) & ">", "@")

                        Teile3 = Teile2(2).ToString.Split("@")

                        Teile3(1) = Replace(Teile3(1), "</a></td>", "")

                        Teile3(1) = Teile3(1).ToString.TrimEnd

                        Teile3(0) = Replace(Teile3(0), "><a href=" & Chr(34), "")
                        Teile2(3) = Replace(Teile2(3), "align=" & Chr(34) & "center" & Chr(34) & ">", "")
                        Teile2(3) = Replace(Teile2(3), "</td>", "")
                        ' After the attribute and closing tag are removed, index 0 still holds the
                        ' space before the attribute, so index 1 is the first character of the
                        ' value; only that one character is kept, and the value needs at least two
                        ' characters.
                        Teile2(3) = Teile2(3).ToString.Substring(1, 1)

                        Teile2(4) = Replace(Teile2(4), "align=" & Chr(34) & "center" & Chr(34) & ">", "")
                        Teile2(4) = Replace(Teile2(4), "</td>", "")
                        Teile2(4) = Teile2(4).ToString.TrimEnd

                        Teile2(5) = Replace(Teile2(5), "align=" & Chr(34) & "center" & Chr(34) & ">", "")
                        Teile2(5) = Replace(Teile2(5), "</td>", "")
                        Teile2(5) = Replace(Teile2(5), "&nbsp;", "")
                        Teile2(5) = Teile2(5).ToString.TrimEnd

                        Teile2(6) = Replace(Teile2(6), "align=" & Chr(34) & "center" & Chr(34) & ">", "")
                        Teile2(6) = Replace(Teile2(6), "</td>", "")
                        Teile2(6) = Teile2(6).ToString.TrimEnd

                        ' The club cell gets the same address/text split as the name cell; only
                        ' three umlaut entities are decoded in the club name, other entities stay
                        ' as written.
                        Teile2(7) = Replace(Teile2(7), Chr(34) & ">", "@")

                        Teile = Teile2(7).ToString.Split("@")

                        Teile(1) = Replace(Teile(1), "</a></td>", "")
                        Teile(1) = Replace(Teile(1), "&ouml;", "ö")
                        Teile(1) = Replace(Teile(1), "&uuml;", "ü")
                        Teile(1) = Replace(Teile(1), "&auml;", "ä")

                        Teile(1) = Teile(1).ToString.TrimEnd
                        Teile(0) = Replace(Teile(0), "><a href=" & Chr(34), "")

                        s_VereinLinks.Add(Teile(0),)

                        ' A row whose cell 1 ends in ">P</td>" gets " (p)" after the name;
                        ' otherwise both branches build the same item: name, cells 3 to 6, then
                        ' club name.
                        If Teile2(1) Like "*>P</td>*" Then

                            Dim Eintrag1 As New ListViewItem(CStr(Teile3(1)) & " (p)")
                            Eintrag1.SubItems.Add(Teile2(3))
                            Eintrag1.SubItems.Add(Teile2(4))
                            Eintrag1.SubItems.Add(Teile2(5))
                            Eintrag1.SubItems.Add(Teile2(6))
                            Eintrag1.SubItems.Add(Teile(1))

                            ' The item is built on the worker thread but added on the UI thread,
                            ' and the Link entry is added right after it, keeping list item k
                            ' paired with Link item k+1.
                            Invoke(Sub() ListView1.Items.Add(Eintrag1))

                            Invoke(Sub() Link.Add(Teile3(0),))

                        Else
                            Dim Eintrag1 As New ListViewItem(CStr(Teile3(1)))
                            Eintrag1.SubItems.Add(Teile2(3))
                            Eintrag1.SubItems.Add(Teile2(4))
                            Eintrag1.SubItems.Add(Teile2(5))
                            Eintrag1.SubItems.Add(Teile2(6))
                            Eintrag1.SubItems.Add(Teile(1))

                            Invoke(Sub() ListView1.Items.Add(Eintrag1))

                            Invoke(Sub() Link.Add(Teile3(0),))

                        End If


                    Next

                End If
            End If
        End If

        ' The inputs are enabled again only when the method reaches its end.
        Invoke(Sub() UltraButton1.Enabled = True)
        Invoke(Sub() txtKeyword.Enabled = True)

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Search runs on its own thread and reaches the controls through Invoke, on this thread.
        System.Windows.Forms.Control.CheckForIllegalCrossThreadCalls = False
    End Sub

    ''' <summary>
    ''' Runs on the UI thread. The card's list is cleared and the card closed; when the card was
    ''' open, Close disposes it and the next My.Forms access creates a new instance, so the lines
    ''' below fill an empty form. The shared collections are cleared so values from an earlier card
    ''' are not plotted again.
    ''' </summary>
    Private Sub ListView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.Click
        My.Forms.Karteikarte.ListView1.Items.Clear()

        My.Forms.Karteikarte.Close()

        My.Forms.Karteikarte.TextBox1.Text = ""

        DWZs.Clear()
        Leistung.Clear()
        Ergebnisse.Clear()
        Ergebnisse2.Clear()
        Turnier.Clear()

        Dim IntBegin, IntEnd, IntLen As Integer
        Dim tag As String
        Dim Liste() As Object
        Dim Eintrag As Object
        Dim Teile(), Teile2(), Teile3(), Teile3a(), Teile4(), Teile11(), Teile13() As Object
        Dim i, z, ii As Integer

        ' With an empty list no page is fetched, but the card form is still shown at the end.
        If ListView1.Items.Count > 0 Then

            ' Any exception in the parsing, such as a missing part, a click with nothing selected
            ' or a non-numeric chart value, ends the parsing at that point; the fields set so far
            ' stay and the form is still shown.
            Try

                ' SelectedItems(0).Index is 0-based and Link is 1-based, hence the + 1.
                KarteiEintrag = GetSource.GetHTMLPage("http://www.schachbund.de/dwz/db/" & Link.Item(ListView1.SelectedItems(0).Index + 1), False, "", 0, "", "", "")

                ' The same InStr/Substring offset applies: the cut starts one character after the
                ' "S" of "Stand" and ends just before "Plazierungen".
                IntBegin = InStr(KarteiEintrag, "Stand")
                IntEnd = InStr(KarteiEintrag, "Plazierungen")
                IntLen = IntEnd - IntBegin

                If Not IntBegin = 0 Then

                    If IntLen < 0 Then
                        ' This message goes to the search form's text box, not to the card.
                        txtDescription.Text = "No description available"
                    Else
                        tag = KarteiEintrag.Substring(IntBegin, IntLen)
                        ' Each table end becomes "@": Liste(0) holds the personal data table and
                        ' Liste(1) the next table, the results, which is also copied raw into
                        ' TextBox1.
                        tag = Replace(tag, "</table>", "@")

                        Liste = tag.Split("@")

                        ' Each card cell start becomes "@"; the values are read only from even
                        ' parts: 2 name, 4 sex field, 6 birth year, 8 first club, 10 ZPS, 12
                        ' status, then further fields from 14 on.
                        Liste(0) = Replace(Liste(0), "        <td class=" & Chr(34) & "dwz_kartei" & Chr(34) & ">", "@")

                        Teile = Liste(0).ToString.Split("@")

                        Teile(2) = Replace(Teile(2), "<b>", "")
                        Teile(2) = Replace(Teile(2), "</b></td>", "")
                        My.Forms.Karteikarte.lblName.Text = Teile(2).ToString

                        Teile(4) = Replace(Teile(4), "<b>", "")
                        Teile(4) = Replace(Teile(4), "</b></td>", "")
                        My.Forms.Karteikarte.lblGeschlecht.Text = Teile(4).ToString

                        Teile(6) = Replace(Teile(6), "<b>", "")
                        Teile(6) = Replace(Teile(6), "</b></td>", "")
                        Teile(6) = Replace(Teile(6), "      <tr>", "")
                        Teile(6) = Replace(Teile(6), "      </tr>", "")
                        Teile(6) = Teile(6).ToString.TrimEnd
                        My.Forms.Karteikarte.lblGeburtsjahr.Text = Teile(6).ToString

                        ' Same address/text split as in the search rows; only the club's link text
                        ' is shown.
                        Teile(8) = Replace(Teile(8), Chr(34) & ">", "@")
                        Teile2 = Teile(8).ToString.Split("@")
                        Teile2(1) = Replace(Teile2(1), "</a></b></td>", "")
                        Teile2(1) = Replace(Teile2(1), "&ouml;", "ö")
                        Teile2(1) = Replace(Teile2(1), "&uuml;", "ü")
                        Teile2(1) = Replace(Teile2(1), "&auml;", "ä")
                        Teile2(1) = Teile2(1).ToString.TrimEnd
                        My.Forms.Karteikarte.lblVereine.Text = Teile2(1).ToString

                        ' A second club link in part 14 shifts every later value by six parts: ELO
                        ' moves from 14 to 20, games 16 to 22, title 18 to 24, ID 22 to 28,
                        ' country 24 to 30. With 14 or fewer parts neither branch runs, and ZPS,
                        ' status, ratings and the text box stay unfilled.
                        If Teile.Length > 14 Then
                            ' A part 14 holding a club address is taken as a second club, and both
                            ' club names are shown on two lines.
                            If Teile(14).ToString Like "*verein.html?zps=*" Then
                                Teile(14) = Replace(Teile(14), Chr(34) & ">", "@")
                                Teile11 = Teile(14).ToString.Split("@")
                                Teile11(1) = Replace(Teile11(1), "</a></b></td>", "")
                                Teile11(1) = Replace(Teile11(1), "&ouml;", "ö")
                                Teile11(1) = Replace(Teile11(1), "&uuml;", "ü")
                                Teile11(1) = Replace(Teile11(1), "&auml;", "ä")
                                Teile11(1) = Teile11(1).ToString.TrimEnd
                                My.Forms.Karteikarte.lblVereine.Text = Teile2(1).ToString & vbCrLf & Teile11(1).ToString

                                ' ZPS and status come from parts 10 and 12 in both branches; only
                                ' the fields after them move.
                                Teile(10) = Replace(Teile(10), "<b>", "")
                                Teile(10) = Replace(Teile(10), "</b></td>", "")
                                My.Forms.Karteikarte.lblZPS.Text = Teile(10).ToString

                                Teile(12) = Replace(Teile(12), "<b>", "")
                                Teile(12) = Replace(Teile(12), "</b></td>", "")
                                Teile(12) = Replace(Teile(12), "      </tr>", "")
                                Teile(12) = Replace(Teile(12), "<tr>", "")
                                Teile(12) = Teile(12).ToString.TrimEnd
                                My.Forms.Karteikarte.lblStatus.Text = Teile(12).ToString

                                ' The results table goes into TextBox1 as raw HTML, before its
                                ' rows are parsed below.
                                My.Forms.Karteikarte.TextBox1.Text = Liste(1)

                                'ELO, Partien, Titel, ID, Land

                                ' Fewer than 31 parts means the rating fields after the second
                                ' club are absent, so dashes are shown.
                                If Teile.Length < 31 Then
                                    My.Forms.Karteikarte.lblELO.Text = "-"
                                    My.Forms.Karteikarte.lblPartien.Text = "-"
                                    My.Forms.Karteikarte.lblTitel.Text = "-"
                                    My.Forms.Karteikarte.lblID.Text = "-"
                                    My.Forms.Karteikarte.lblLand.Text = "-"

                                Else

                                    Teile(20) = Replace(Teile(20), "<b>", "")
                                    Teile(20) = Replace(Teile(20), "</b></td>", "")
                                    Teile(20) = Replace(Teile(20), "</b>", "")
                                    My.Forms.Karteikarte.lblELO.Text = Teile(20).ToString

                                    Teile(22) = Replace(Teile(22), "<b>", "")
                                    Teile(22) = Replace(Teile(22), "</b></td>", "")
                                    Teile(22) = Replace(Teile(22), "</b>", "")
                                    My.Forms.Karteikarte.lblPartien.Text = Teile(22).ToString

                                    Teile(24) = Replace(Teile(24), "<b>", "")
                                    Teile(24) = Replace(Teile(24), "</b></td>", "")
                                    Teile(24) = Replace(Teile(24), "</b>", "")
                                    Teile(24) = Replace(Teile(24), "      </tr>", "")
                                    Teile(24) = Replace(Teile(24), "<tr>", "")
                                    Teile(24) = Teile(24).ToString.TrimEnd
                                    My.Forms.Karteikarte.lblTitel.Text = Teile(24).ToString

                                    ' The ID cell is a link; only its text is shown, and that same
                                    ' text is appended to the card image address below, so the
                                    ' picture always matches the ID shown.
                                    Teile(28) = Replace(Teile(28), Chr(34) & ">", "@")
                                    Teile13 = Teile(28).ToString.Split("@")
                                    Teile13(1) = Replace(Teile13(1), "</a></b></td>", "")
                                    My.Forms.Karteikarte.lblID.Text = Teile13(1).ToString

                                    Teile(30) = Replace(Teile(30), "<b>", "")
                                    Teile(30) = Replace(Teile(30), "</b></td>", "")
                                    Teile(30) = Replace(Teile(30), "</b>", "")
                                    Teile(30) = Replace(Teile(30), "      </tr>", "")
                                    Teile(30) = Teile(30).ToString.TrimEnd
                                    My.Forms.Karteikarte.lblLand.Text = Teile(30).ToString

                                    My.Forms.Karteikarte.PictureBox1.ImageLocation = "http://ratings.fide.com/card.php?code=" & Teile13(1).ToString

                                End If

                            Else
                                Teile(10) = Replace(Teile(10), "<b>", "")
                                Teile(10) = Replace(Teile(10), "</b></td>", "")
                                My.Forms.Karteikarte.lblZPS.Text = Teile(10).ToString

                                Teile(12) = Replace(Teile(12), "<b>", "")
                                Teile(12) = Replace(Teile(12), "</b></td>", "")
                                Teile(12) = Replace(Teile(12), "      </tr>", "")
                                Teile(12) = Replace(Teile(12), "<tr>", "")
                                Teile(12) = Teile(12).ToString.TrimEnd
                                My.Forms.Karteikarte.lblStatus.Text = Teile(12).ToString

                                My.Forms.Karteikarte.TextBox1.Text = Liste(1)

                                ' Without a second club the country sits at part 24, so 25 parts
                                ' are needed; in the other branch part 30 gives the limit 31.
                                If Teile.Length < 25 Then
                                    My.Forms.Karteikarte.lblELO.Text = "-"
                                    My.Forms.Karteikarte.lblPartien.Text = "-"
                                    My.Forms.Karteikarte.lblTitel.Text = "-"
                                    My.Forms.Karteikarte.lblID.Text = "-"
                                    My.Forms.Karteikarte.lblLand.Text = "-"

                                Else
                                    Teile(14) = Replace(Teile(14), "<b>", "")
                                    Teile(14) = Replace(Teile(14), "</b></td>", "")
                                    Teile(14) = Replace(Teile(14), "</b>", "")
                                    My.Forms.Karteikarte.lblELO.Text = Teile(14).ToString

                                    Teile(16) = Replace(Teile(16), "<b>", "")
                                    Teile(16) = Replace(Teile(16), "</b></td>", "")
                                    Teile(16) = Replace(Teile(16), "</b>", "")
                                    My.Forms.Karteikarte.lblPartien.Text = Teile(16).ToString

                                    Teile(18) = Replace(Teile(18), "<b>", "")
                                    Teile(18) = Replace(Teile(18), "</b></td>", "")
                                    Teile(18) = Replace(Teile(18), "</b>", "")
                                    Teile(18) = Replace(Teile(18), "      </tr>", "")
                                    Teile(18) = Replace(Teile(18), "<tr>", "")
                                    Teile(18) = Teile(18).ToString.TrimEnd
                                    My.Forms.Karteikarte.lblTitel.Text = Teile(18).ToString

                                    Teile(22) = Replace(Teile(22), Chr(34) & ">", "@")
                                    Teile13 = Teile(22).ToString.Split("@")
                                    Teile13(1) = Replace(Teile13(1), "</a></b></td>", "")
                                    My.Forms.Karteikarte.lblID.Text = Teile13(1).ToString

                                    Teile(24) = Replace(Teile(24), "<b>", "")
                                    Teile(24) = Replace(Teile(24), "</b></td>", "")
                                    Teile(24) = Replace(Teile(24), "</b>", "")
                                    Teile(24) = Replace(Teile(24), "      </tr>", "")
                                    Teile(24) = Teile(24).ToString.TrimEnd
                                    My.Forms.Karteikarte.lblLand.Text = Teile(24).ToString

                                    My.Forms.Karteikarte.PictureBox1.ImageLocation = "http://ratings.fide.com/card.php?code=" & Teile13(1).ToString
                                End If

                            End If
                        End If

                        ' The plain "</tr><tr>" form is removed first, so only row starts carrying
                        ' attributes become "@"; reversing the two steps would split at every row.
                        Liste(1) = Replace(Liste(1), "      </tr><tr>", "")
                        Liste(1) = Replace(Liste(1), "      </tr><tr", "@")
                        Teile2 = Liste(1).ToString.Split("@")
                        i = 0


                        ' Same positional filter as in Search: only non-empty pieces are kept.
                        For Each Eintrag In Teile2

                            If Not Teile2(i).ToString = "" Then
                                Ergebnisse.Add(Teile2(i),)
                            End If

                            i = i + 1


                        Next

                        For Each Eintrag In Ergebnisse
                            ' Cell starts become "@" so each row splits into cells by position.
                            Eintrag = Replace(Eintrag, "  <td class=" & Chr(34) & "dwz_tabzeile" & Chr(34), "@")
                            Ergebnisse2.Add(Eintrag,)
                        Next

                        ' The first piece, before the first row separator, is dropped as in
                        ' Search.
                        Ergebnisse2.Remove(1)

                        For Each Eintrag In Ergebnisse2
                            ' Only pieces with at least one cell marker are parsed, and those must
                            ' have at least ten parts for cell 9.
                            If Eintrag.ToString Like "*@*" Then

                                Teile3 = Eintrag.ToString.Split("@")

                                ' Cell 9 is stripped of tags, entities, angle brackets and footer
                                ' markup, then split on "-"; a value such as "1650-12" gives
                                ' "1650", and an empty first part is stored as "0" so the chart
                                ' still gets a number.
                                Teile3(9) = Replace(Teile3(9), "<b>", "")
                                Teile3(9) = Replace(Teile3(9), "</b></td>", "")
                                Teile3(9) = Replace(Teile3(9), "</b>", "")
                                Teile3(9) = Replace(Teile3(9), "&nbsp;", "")
                                Teile3(9) = Replace(Teile3(9), ">", "")
                                Teile3(9) = Replace(Teile3(9), "</td", "")
                                Teile3(9) = Replace(Teile3(9), "<", "")
                                Teile3(9) = Replace(Teile3(9), "        td class=" + Chr(34) + "dwz_tabfuss" + Chr(34) + " colspan=" + Chr(34) + "9" + Chr(34), "")
                                Teile3(9) = Replace(Teile3(9), "        p align=" & Chr(34) & "left" & Chr(34) & "br", "")
                                Teile3(9) = Replace(Teile3(9), "        /p", "")
                                Teile3(9) = Replace(Teile3(9), "      /tr", "")
                                Teile3(9) = Teile3(9).ToString.TrimEnd

                                Teile4 = Teile3(9).ToString.Split("-")
                                If Teile4(0).ToString = "" Then
                                    DWZs.Add("0",)
                                Else
                                    DWZs.Add(Teile4(0),)
                                End If

                                ' An empty cell 8 is still added, keeping the position of each
                                ' Leistung value equal to its row number.
                                Teile3(8) = Replace(Teile3(8), "align=" & Chr(34) & "center" & Chr(34) & ">", "")
                                Teile3(8) = Replace(Teile3(8), "</td>", "")
                                Teile3(8) = Replace(Teile3(8), "&nbsp;", "")
                                Teile3(8) = Teile3(8).ToString.TrimEnd
                                Leistung.Add(Teile3(8).ToString,)

                                Teile3(1) = Replace(Teile3(1), "align=" & Chr(34) & "center" & Chr(34) & ">", "")
                                Teile3(1) = Replace(Teile3(1), "</td>", "")
                                Teile3(1) = Teile3(1).ToString.TrimEnd

                                Teile3(2) = Replace(Teile3(2), "</td>", "")
                                Teile3(2) = Replace(Teile3(2), ">", "")
                                Teile3(2) = Teile3(2).ToString.TrimEnd

                                Teile3(4) = Replace(Teile3(4), "align=" & Chr(34) & "center" & Chr(34) & ">", "")
                                Teile3(4) = Replace(Teile3(4), "</td>", "")
                                Teile3(4) = Replace(Teile3(4), "&frac12;", "½")
                                Teile3(4) = Teile3(4).ToString.TrimEnd

                                Teile3(5) = Replace(Teile3(5), "align=" & Chr(34) & "center" & Chr(34) & ">", "")
                                Teile3(5) = Replace(Teile3(5), "</td>", "")
                                Teile3(5) = Teile3(5).ToString.TrimEnd

                                Teile3(6) = Replace(Teile3(6), "align=" & Chr(34) & "center" & Chr(34) & ">", "")
                                Teile3(6) = Replace(Teile3(6), "</td>", "")
                                ' In cells 6 and 7 a non-breaking space becomes "-" so blank cells
                                ' show a dash, whereas in cells 8 and 9 it is removed.
                                Teile3(6) = Replace(Teile3(6), "&nbsp;", "-")
                                Teile3(6) = Teile3(6).ToString.TrimEnd

                                Teile3(7) = Replace(Teile3(7), "align=" & Chr(34) & "center" & Chr(34) & ">", "")
                                Teile3(7) = Replace(Teile3(7), "</td>", "")
                                Teile3(7) = Replace(Teile3(7), "&nbsp;", "-")
                                Teile3(7) = Teile3(7).ToString.TrimEnd

                                ' A cell 3 holding a link is reduced to its link text; both
                                ' branches add the result to Turnier.
                                If Teile3(3) Like "*" & Chr(34) & ">*" Then

                                    Teile3(3) = Replace(Teile3(3), Chr(34) & ">", "@")
                                    Teile3a = Teile3(3).ToString.Split("@")
                                    Teile3a(1) = Replace(Teile3a(1), "</a></td>", "")
                                    Teile3a(1) = Teile3a(1).ToString.TrimEnd
                                    Teile3a(0) = Replace(Teile3a(0), "><a href=" & Chr(34), "")
                                    Teile3a(0) = Replace(Teile3a(0), Chr(34) & " style=" & Chr(34) & "color:blue;", "")
                                    Teile3a(0) = Replace(Teile3a(0), Chr(34) & " style=" & Chr(34) & "color:red;", "")
                                    Teile3(3) = Teile3a(1)

                                    Turnier.Add(Teile3(3),)
                                Else
                                    Turnier.Add(Teile3(3),)
                                End If

                                ' Columns follow cell order, 1 to 9, cell 1 being the item text.
                                Dim Eintrag1 As New ListViewItem(CStr(Teile3(1)))
                                Eintrag1.SubItems.Add(Teile3(2))
                                Eintrag1.SubItems.Add(Teile3(3))
                                Eintrag1.SubItems.Add(Teile3(4))
                                Eintrag1.SubItems.Add(Teile3(5))
                                Eintrag1.SubItems.Add(Teile3(6))
                                Eintrag1.SubItems.Add(Teile3(7))
                                Eintrag1.SubItems.Add(Teile3(8))
                                Eintrag1.SubItems.Add(Teile3(9))
                                My.Forms.Karteikarte.ListView1.Items.Add(Eintrag1)

                            End If

                        Next

                        ' DWZ points take x values 1, 2, 3 … in row order; CInt throws on a
                        ' non-numeric value and ends the plotting in the Catch.
                        z = 1

                        For Each Eintrag In DWZs
                            My.Forms.Karteikarte.Chart1.Series("DWZ").Points.AddXY(z, CInt(Eintrag.ToString))
                            z = z + 1
                        Next

                        ' ii also advances on empty entries, so each Leistung point keeps the x of
                        ' its row: entries "1700", "", "1800" give points (1, 1700) and (3, 1800).
                        ii = 1

                        For Each Eintrag In Leistung

                            If Eintrag.ToString = "" Then
                                ii = ii + 1
                            Else
                                My.Forms.Karteikarte.Chart1.Series("Leistung").Points.AddXY(ii, CInt(Eintrag.ToString))
                                ii = ii + 1
                            End If

                        Next

                    End If

                End If

            Catch ex As Exception

            End Try

        End If

        ' Shown on every click, whether the parsing finished, stopped in the Catch or was skipped.
        My.Forms.Karteikarte.Show()

    End Sub

    ''' <summary>
    ''' A click while a search still runs does nothing; a new Thread is a foreground thread by
    ''' default, so a running search keeps the process alive until it ends.
    ''' </summary>
    Private Sub UltraButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UltraButton1.Click

        If Thread Is Nothing OrElse Not Thread.IsAlive Then
            Thread = New System.Threading.Thread(AddressOf Search)
            Thread.Name = "SearchThread"
            Thread.Start()
        End If

    End Sub

#Region "Eingabeüberprüfung"

    Private Sub txtKeyword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKeyword.KeyPress
        ' Enter starts the same search as the button unless one still runs.
        If e.KeyChar = ControlChars.Cr AndAlso (Thread Is Nothing OrElse Not Thread.IsAlive) Then

            ' The thread name only labels the worker; it does not change how it runs.
            Thread = New System.Threading.Thread(AddressOf Search)
            Thread.Name = "SearchThread"
            Thread.Start()

        End If
    End Sub

#End Region


    ''' <summary>
    ''' Process.Start with an address hands it to the shell, which opens it in the default browser;
    ''' the picture click below does the same.
    ''' </summary>
    Private Sub Label1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.Click
        System.Diagnostics.Process.Start("http://www.chess-portal.example")
    End Sub

    Private Sub UltraPictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UltraPictureBox1.Click
        System.Diagnostics.Process.Start("http://www.chess-portal.example")
    End Sub
End Class
