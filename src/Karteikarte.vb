''' <summary>
''' Record card of one player: personal data, tournaments, rating chart and photo, filled by
''' Form1.ListView1_Click.
''' </summary>
Public Class Karteikarte

End Class
