' The jobs of TellaBex through Form1 as My.Application makes it, with the two web hosts answered by
' the DwzServer stand-in as the proxy of every WebRequest.
Public Class FormTests
    ''' <summary>
    ''' Initialized once for the class, so one server thread on one free port answers every test;
    ''' only Search installs it as the default proxy.
    ''' </summary>
    Shared ReadOnly Proxy As Net.WebProxy = StartServer()

    Shared Function StartServer() As Net.WebProxy
        Dim Listener = DwzServer.DwzServer.Start(0)
        ' Serve loops forever, so the thread is a background thread and does not keep the test
        ' process alive.
        Dim Server As New Threading.Thread(Sub() DwzServer.DwzServer.Serve(Listener)) With {.IsBackground = True}
        Server.Start()
        ' Port 0 let the system pick the port, so the real one is read back from LocalEndpoint.
        Return New Net.WebProxy("127.0.0.1", CType(Listener.LocalEndpoint, Net.IPEndPoint).Port)
    End Function

    ' Runs Form1's private handler Name, as the search thread or a click would.
    Shared Sub Run(Form As Form1, Name As String, ParamArray Args As Object())
        ' Reflection reaches the non-public instance handler, and Invoke calls it on the test
        ' thread.
        GetType(Form1).GetMethod(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Form, Args)
    End Sub

    Shared Function Search(Name As String) As Form1
        ' Set on every search because UnreachableHostLeavesListEmptyAndInputsEnabled replaces this
        ' process-wide default with a dead port.
        Net.WebRequest.DefaultWebProxy = Proxy
        ' My.Forms hands out the default instance, so the tests share one Form1 unless it has been
        ' disposed.
        Dim Form = TellaBex.My.MyProject.Forms.Form1
        Form.txtKeyword.Text = Name
        Form.Show()
        Run(Form, "Search")
        Return Form
    End Function

    Shared Function Card(Name As String, Row As Integer) As Karteikarte
        Dim Form = Search(Name)
        ' Row counts from the top of the result list; the item is selected first, then the click
        ' handler runs with the form as sender.
        Form.ListView1.Items(Row).Selected = True
        Run(Form, "ListView1_Click", Form, EventArgs.Empty)
        ' The card is read back from the Karteikarte default instance that the handler fills.
        Return TellaBex.My.MyProject.Forms.Karteikarte
    End Function

    <Fact>
    Sub MainWindowHasItsResources()
        Dim Form = TellaBex.My.MyProject.Forms.Form1
        ' Both placeholders are plain light gray.
        Dim Gray = Drawing.Color.FromArgb(221, 221, 221).ToArgb()
        ' Pixel (8, 8) of the picture box image and of the window icon must both be the light gray
        ' 221 in each channel.
        Assert.Equal(Gray, CType(Form.UltraPictureBox1.Image, Drawing.Bitmap).GetPixel(8, 8).ToArgb())
        Assert.Equal(Gray, Form.Icon.ToBitmap().GetPixel(8, 8).ToArgb())
    End Sub

    <Fact>
    Sub SearchListsMatchingPlayers()
        Dim Rows = Search("Meier").ListView1.Items
        Assert.Equal(2, Rows.Count)
        Assert.Equal({"Meier, Hans (p)", "M", " 2010", " 1850-45", " 1910", "SK München 1880"},
                     Rows(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))
        Assert.Equal("Meier, Anna", Rows(1).Text)
        Assert.Equal("W", Rows(1).SubItems(1).Text)
    End Sub

    <Fact>
    Sub UnreachableHostLeavesListEmptyAndInputsEnabled()
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", 9)
        Dim Form = TellaBex.My.MyProject.Forms.Form1
        Form.Show()
        Run(Form, "Search")
        Assert.Empty(Form.ListView1.Items)
        ' The failed search must still leave the button and the keyword box enabled.
        Assert.True(Form.UltraButton1.Enabled And Form.txtKeyword.Enabled)
    End Sub

    <Fact>
    Sub CardShowsPlayerTournamentsAndChart()
        Dim Kartei = Card("Meier", 0)
        ' Labels follow the pairs that Kartei sends for a player with one club and a FIDE-ID.
        Assert.Equal({"Meier, Hans", "SK München 1880", "C0101-012", "passiv", "1910", "120", "-", "4611234", "GER"},
                     {Kartei.lblName.Text, Kartei.lblVereine.Text, Kartei.lblZPS.Text, Kartei.lblStatus.Text, Kartei.lblELO.Text,
                      Kartei.lblPartien.Text, Kartei.lblTitel.Text, Kartei.lblID.Text, Kartei.lblLand.Text})
        Assert.Equal(3, Kartei.ListView1.Items.Count)
        Assert.Equal("Open Bad Kösen 2009", Kartei.ListView1.Items(1).SubItems(2).Text)
        Assert.Equal(3, Kartei.Chart1.Series("DWZ").Points.Count)
        Assert.Equal(2, Kartei.Chart1.Series("Leistung").Points.Count)
        Assert.Equal("http://ratings.fide.com/card.php?code=4611234", Kartei.PictureBox1.ImageLocation)
    End Sub

    <Fact>
    Sub SecondClubShiftsTheLaterValues()
        Dim Kartei = Card("Meier", 1)
        ' A second club makes Kartei insert three pairs (club, ZPS, status) after the first row,
        ' so Form1 has to read the later values from shifted positions; the clubs are joined by a
        ' line break.
        Assert.Equal("SK München 1880" & vbCrLf & "SV Würzburg", Kartei.lblVereine.Text)
        Assert.Equal({"C0101-034", "1780", "64", "WFM", "4622345", "GER"},
                     {Kartei.lblZPS.Text, Kartei.lblELO.Text, Kartei.lblPartien.Text, Kartei.lblTitel.Text, Kartei.lblID.Text, Kartei.lblLand.Text})
        Assert.Equal(2, Kartei.Chart1.Series("Leistung").Points.Count)
    End Sub

    <Fact>
    Sub CardWithoutInternationalRowsShowsDashesAndTournaments()
        ' One club, then two clubs.
        For Row = 0 To 1
            ' These players have no FIDE-ID, so Kartei sends only the DWZ pair and Form1 shows
            ' dashes for ELO and country.
            Dim Kartei = Card("Krause", Row)
            Assert.Equal({"-", "-"}, {Kartei.lblELO.Text, Kartei.lblLand.Text})
            Assert.Equal("Anfängerturnier 2011", Kartei.ListView1.Items(0).SubItems(2).Text)
            Assert.Equal(1, Kartei.Chart1.Series("DWZ").Points.Count)
        Next
    End Sub
End Class
