Imports System.Windows.Forms.DataVisualization.Charting

Public Class WykresTests
    <Fact>
    Sub GenerujWykresRysujePunkty()
        Ui.Run(Sub(f)
                   Ui.Wpisz(f.DataGridView1, 1, 2, 3)
                   Ui.Wpisz(f.DataGridView2, 3, 5, 7.5)
                   f.Button4.PerformClick()
                   ' Button4 plots the pairs as series 0, one point per row.
                   Assert.Equal(3, f.Wykres2.Series(0).Points.Count)
                   Assert.Equal("3", f.Label3.Text)
                   Assert.Equal("3", f.Label4.Text)
               End Sub)
    End Sub

    <Fact>
    Sub GenerujWykresKomunikaty()
        Ui.Run(Sub(f)
                   ' With both tables empty, the single message names the table 'Dane 2'.
                   Assert.Equal({"Tabela 'Dane 2' nie zawiera zmiennych"}, Ui.Dialogi(Sub() f.Button4.PerformClick()))
                   Ui.Wpisz(f.DataGridView1, 1, 2)
                   Ui.Wpisz(f.DataGridView2, 3)
                   ' Two left values against one right value are refused as unequal counts.
                   Assert.Equal({"Dane muszą być ilościowo równe."}, Ui.Dialogi(Sub() f.Button4.PerformClick()))
                   f.DataGridView1.Rows(0).Cells(0).Value = "abc"
                   ' A word in either table is reported, and the chart keeps no points from any
                   ' refused attempt.
                   Assert.Equal({"jedno lub więcej danych w tabeli nie jest liczbą, sprawdź swoje dane."}, Ui.Dialogi(Sub() f.Button4.PerformClick()))
                   f.DataGridView2.Rows(0).Cells(0).Value = "abc"
                   Assert.Equal({"jedno lub więcej danych w tabeli nie jest liczbą, sprawdź swoje dane."}, Ui.Dialogi(Sub() f.Button4.PerformClick()))
                   Assert.Equal(0, f.Wykres2.Series(0).Points.Count)
               End Sub)
    End Sub

    <Fact>
    Sub EtykietyIZnacznikiDoDwudziestuPunktow()
        Ui.Run(Sub(f)
                   ' Twenty points still get value labels and square markers; a twenty-first point
                   ' turns both off.
                   For i = 1 To 20
                       Ui.Wpisz(f.DataGridView1, i)
                       Ui.Wpisz(f.DataGridView2, i)
                   Next
                   f.Button4.PerformClick()
                   Assert.True(f.Wykres2.Series(0).IsValueShownAsLabel)
                   Assert.Equal(MarkerStyle.Square, f.Wykres2.Series(0).MarkerStyle)
                   Ui.Wpisz(f.DataGridView1, 21)
                   Ui.Wpisz(f.DataGridView2, 21)
                   f.Button4.PerformClick()
                   Assert.False(f.Wykres2.Series(0).IsValueShownAsLabel)
                   Assert.Equal(MarkerStyle.None, f.Wykres2.Series(0).MarkerStyle)
               End Sub)
    End Sub

    <Fact>
    Sub JedenPunktPoszerzaOsY()
        Ui.Run(Sub(f)
                   Ui.Wpisz(f.DataGridView1, 1)
                   Ui.Wpisz(f.DataGridView2, 10)
                   f.Button4.PerformClick()
                   ' For one point at y = 10 the stub's own Range would give 9 to 11, so the
                   ' expected 5 to 15 must be bounds that Form1 sets.
                   Assert.Equal(5.0, f.Wykres2.ChartAreas(0).AxisY.Minimum)
                   Assert.Equal(15.0, f.Wykres2.ChartAreas(0).AxisY.Maximum)
               End Sub)
    End Sub

    <Fact>
    Sub KrzywaLiniowaIWyczyszczenieWykresu()
        Ui.Run(Sub(f)
                   Ui.Wpisz(f.DataGridView1, 1, 2, 3)
                   Ui.Wpisz(f.DataGridView2, 3, 5, 7.5)
                   f.Button4.PerformClick()
                   Ui.Menu(f.Wykres2, "Wstaw krzywą liniową dla sesji")
                   ' For (1, 3), (2, 5), (3, 7.5) the means are 2 and 31/6, the slope is 4.5/2 =
                   ' 2.25 and the intercept is 31/6 - 4.5 ≈ 0.6667; residuals of 1/12, -1/6 and
                   ' 1/12 give an error sum of 1/24 against a total of 61/6, so R^2 = 1 -
                   ' (1/24)/(61/6) ≈ 0.9959.
                   Assert.Equal("f(x)=0.666666666666667 + 2.25*x", f.Wykres2.Titles(0).Text)
                   Assert.Equal("R^2=0.995901639344263", f.Wykres2.Titles(1).Text)
                   ' Label8 holds the RMSE and Label9 the MSE: (1/24)/3 = 1/72 ≈ 0.01389, and its
                   ' root is ≈ 0.11785.
                   Assert.Equal("0.11785", f.Label8.Text)
                   Assert.Equal("0.01389", f.Label9.Text)
                   ' The curve is drawn at 1% steps across the X range, 1 to 3.
                   Assert.InRange(f.Wykres2.Series(1).Points.Count, 101, 102)
                   Assert.True(f.Button8.Enabled)
                   ' Clearing the chart removes the curve and its texts, zeroes both error labels
                   ' and disables the forecast button.
                   Ui.Menu(f.Wykres2, "Wyczyść wykres")
                   Assert.Equal(0, f.Wykres2.Series(1).Points.Count)
                   Assert.Equal("", f.Wykres2.Titles(0).Text)
                   Assert.Equal("", f.Wykres2.Titles(1).Text)
                   Assert.Equal("0", f.Label8.Text)
                   Assert.Equal("0", f.Label9.Text)
                   Assert.False(f.Button8.Enabled)
               End Sub)
    End Sub

    ''' <summary>Each other kind, fitted to values made by its own model with alfa0 = 1 and alfa1 = 2.</summary>
    <Theory>
    <InlineData("Wstaw krzywą logarytmiczną dla sesji", 2, "*ln(x)")>
    <InlineData("Wstaw krzywą wykładniczą dla sesji", 3, "f(x)= e^(")>
    <InlineData("Wstaw krzywą potęgową dla sesji", 4, "*x^(")>
    <InlineData("Wstaw krzywą hiperboliczną dla sesji", 5, "*(1/x)")>
    Sub InneKrzywe(ByVal pozycja As String, ByVal rodzaj As Integer, ByVal wzor As String)
        ' Exact model values let the fit recover alfa0 = 1 and alfa1 = 2 to six places, with R^2 =
        ' 1 and zero errors.
        Ui.Run(Sub(f)
                   For Each x In {1.0, 2.0, 4.0}
                       Ui.Wpisz(f.DataGridView1, x)
                       ' The index rodzaj - 2 picks the kind's model at x = 1, 2, 4: 1 + 2 ln x,
                       ' e^(1 + 2x), x^2 (that is 1 * x^2) and 1 + 2/x.
                       Ui.Wpisz(f.DataGridView2, {1 + 2 * Math.Log(x), Math.Exp(1 + 2 * x), x ^ 2, 1 + 2 / x}(rodzaj - 2))
                   Next
                   f.Button4.PerformClick()
                   Ui.Menu(f.Wykres2, pozycja)
                   Assert.Equal(rodzaj, f.rodzaj)
                   Assert.Equal(1.0, f.alfa0, 6)
                   Assert.Equal(2.0, f.alfa1, 6)
                   Assert.Contains(wzor, f.Wykres2.Titles(0).Text)
                   ' Substring(4) drops the 'R^2=' prefix before parsing.
                   Assert.Equal(1.0, Double.Parse(f.Wykres2.Titles(1).Text.Substring(4)), 6)
                   Assert.Equal(0.0, Double.Parse(f.Label8.Text), 4)
                   Assert.Equal(0.0, Double.Parse(f.Label9.Text), 4)
                   Assert.InRange(f.Wykres2.Series(1).Points.Count, 101, 102)
                   Assert.True(f.Button8.Enabled)
               End Sub)
    End Sub
End Class
