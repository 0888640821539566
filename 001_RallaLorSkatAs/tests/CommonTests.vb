''' <summary>
''' Checks how Common.GetVierer and Common.GetDreier split a player count into tables of four and
''' three: -1 as the second argument lets them choose, any other value fixes the number of
''' four-tables, and both return -1 when no split adds up.
''' </summary>
Public Class CommonTests

    <Fact>
    Public Sub TablesOfFourAndThree()
        ' automatisch: 10 Spieler = ein Vierer- und zwei Dreiertische, 12 = drei Vierer
        Assert.Equal(1, Common.GetVierer(10, -1))
        Assert.Equal(2, Common.GetDreier(10, -1))
        Assert.Equal(3, Common.GetVierer(12, -1))
        Assert.Equal(0, Common.GetDreier(12, -1))
        ' fest vorgegebene Vierertische
        Assert.Equal(0, Common.GetVierer(12, 0))
        Assert.Equal(4, Common.GetDreier(12, 0))
        Assert.Equal(3, Common.GetVierer(12, 3))
        Assert.Equal(0, Common.GetDreier(12, 3))
        ' keine Aufteilung möglich
        For Each Players As Integer In New Integer() {0, 1, 2, 5}
            Assert.Equal(-1, Common.GetVierer(Players, -1))
            Assert.Equal(-1, Common.GetDreier(Players, -1))
        Next
        ' Ten players with two four-tables leaves 2 players, and eleven with one leaves 7; neither
        ' remainder is a multiple of three, so no split exists.
        Assert.Equal(-1, Common.GetVierer(10, 2))
        Assert.Equal(-1, Common.GetDreier(11, 1))
    End Sub

End Class
