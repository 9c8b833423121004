''' <summary>
''' Checks Form2's forecast three ways: once after a real linear fit reached through Form1's
''' Button8, once for each other curve kind with its coefficients set directly, and once for an x
''' that is not a number.
''' </summary>
Public Class PrognozaTests
    <Fact>
    Sub PrognozaZKrzywejLiniowej()
        Ui.Run(Sub(f)
                   Ui.Wpisz(f.DataGridView1, 1, 2, 3)
                   Ui.Wpisz(f.DataGridView2, 3, 5, 7)
                   f.Button4.PerformClick()
                   Ui.Menu(f.Wykres2, "Wstaw krzywą liniową dla sesji")
                   f.Button8.PerformClick()
                   Dim prognoza = Wykres_rozrzutu.My.MyProject.Forms.Form2
                   Assert.True(prognoza.Visible)
                   Assert.Equal(f.Label8.Text, prognoza.Label5.Text)
                   Assert.Equal(f.Label9.Text, prognoza.Label6.Text)
                   prognoza.TextBox1.Text = "4"
                   prognoza.Button1.PerformClick()
                   ' The fit through (1, 3), (2, 5), (3, 7) is exactly 1 + 2x, so x = 4 forecasts
                   ' 9.
                   Assert.Equal("9", prognoza.Label7.Text)
               End Sub)
    End Sub

    <Theory>
    <InlineData(2, 3.772588722239781)>
    <InlineData(3, 8103.083927575384)>
    <InlineData(4, 16.0)>
    <InlineData(5, 1.5)>
    Sub PrognozaDlaKazdegoRodzajuKrzywej(ByVal rodzaj As Integer, ByVal oczekiwana As Double)
        Ui.Run(Sub(f)
                   ' With alfa0 = 1, alfa1 = 2 and x = 4 the kinds give 1 + 2 ln 4 ≈ 3.7726, e^(1
                   ' + 8) = e^9 ≈ 8103.08, 1 * 4^2 = 16 and 1 + 2/4 = 1.5.
                   f.rodzaj = rodzaj
                   f.alfa0 = 1
                   f.alfa1 = 2
                   Dim prognoza = Wykres_rozrzutu.My.MyProject.Forms.Form2
                   prognoza.Show()
                   prognoza.TextBox1.Text = "4"
                   prognoza.Button1.PerformClick()
                   Assert.Equal(oczekiwana, Double.Parse(prognoza.Label7.Text), 10)
               End Sub)
    End Sub

    <Fact>
    Sub SlowoZamiastXPokazujeKomunikat()
        Ui.Run(Sub(f)
                   Dim prognoza = Wykres_rozrzutu.My.MyProject.Forms.Form2
                   prognoza.Show()
                   prognoza.TextBox1.Text = "abc"
                   Assert.Equal({"Wartość x musi być liczbą."}, Ui.Dialogi(Sub() prognoza.Button1.PerformClick()))
                   Assert.Equal("", prognoza.Label7.Text)
               End Sub)
    End Sub
End Class
