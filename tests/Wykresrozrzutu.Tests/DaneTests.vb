''' <summary>
''' Drives Form1's two data tables through its buttons, menus and events: moving data with a lag,
''' differencing and undoing it on either side, plain function mode, typed, dropped and cleared
''' values, and the reset to defaults. Each test runs on the form thread through Ui.Run, fills a
''' grid with Ui.Wpisz, reads it back with Ui.Kolumna and collects message boxes with Ui.Dialogi.
''' The row count labels, Label3 for the left table and Label4 for the right, are checked after a
''' transfer or an error, to show that the table's row handlers still update them.
''' </summary>
Public Class DaneTests
    <Fact>
    Sub PrzeniesZOpoznieniem()
        Ui.Run(Sub(f)
                   Ui.Wpisz(f.DataGridView1, 1, 2, 3, 4, 5)
                   ' With five values and a lag of 2, each table keeps 5 - 2 = 3 rows: the right
                   ' table gets the first three values and the left one, as the fit below shows,
                   ' keeps its last three.
                   f.NumericUpDown1.Value = 2
                   f.Button3.PerformClick()
                   Assert.Equal({"1", "2", "3"}, Ui.Kolumna(f.DataGridView2))
                   Assert.Equal("3", f.Label3.Text)
                   Assert.Equal("3", f.Label4.Text)
                   ' x is read from the third row on: the line through (3, 1), (4, 2), (5, 3).
                   f.Button4.PerformClick()
                   Ui.Menu(f.Wykres2, "Wstaw krzywą liniową dla sesji")
                   ' Through (3, 1), (4, 2), (5, 3) the slope is 1 and the intercept is 2 - 1*4 =
                   ' -2, and the title writes the intercept first.
                   Assert.Equal("f(x)=-2 + 1*x", f.Wykres2.Titles(0).Text)
                   ' The row handlers work again afterwards.
                   f.DataGridView2.Rows.RemoveAt(0)
                   Assert.Equal("2", f.Label4.Text)
               End Sub)
    End Sub

    <Fact>
    Sub OpoznienieRowneIlosciDanychPokazujeKomunikat()
        Ui.Run(Sub(f)
                   Ui.Wpisz(f.DataGridView1, 1, 2, 3, 4, 5)
                   Ui.Wpisz(f.DataGridView2, 7)
                   ' A lag of 5 with five rows would leave no rows, so the transfer is refused and
                   ' the right table keeps its single value 7.
                   f.NumericUpDown1.Value = 5
                   Assert.Equal({"Zostało ustawione zbyt duże przesunięcie w stosunku do ilości danych w tabeli."}, Ui.Dialogi(Sub() f.Button3.PerformClick()))
                   Assert.Equal({"7"}, Ui.Kolumna(f.DataGridView2))
                   ' A lag beyond the Integer range is reported, and the row handlers still work.
                   f.NumericUpDown1.Value = 3000000000D
                   Assert.Equal({"Wartość przesunięcia musi być liczbą całkowitą z przedziału od 0 - 999999999999999"}, Ui.Dialogi(Sub() f.Button3.PerformClick()))
                   ' Removing two of the five left rows leaves three, so neither refused transfer
                   ' changed the left table.
                   f.DataGridView1.Rows.RemoveAt(0)
                   f.DataGridView1.Rows.RemoveAt(0)
                   Assert.Equal("3", f.Label3.Text)
               End Sub)
    End Sub

    <Fact>
    Sub SlowoWTabeliPokazujeKomunikat()
        Ui.Run(Sub(f)
                   Dim komunikat = {"jedno lub więcej danych w tabeli nie jest liczbą, sprawdź swoje dane."}
                   Ui.Wpisz(f.DataGridView1, 1, 2, 3)
                   f.DataGridView1.Rows(2).Cells(0).Value = "abc"
                   ' The third left cell now holds a word, so differencing is refused and the step
                   ' counter in the button's text stays at 0.
                   Assert.Equal(komunikat, Ui.Dialogi(Sub() f.Button6.PerformClick()))
                   Assert.Equal("Różnicuj (0)", f.Button6.Text)
                   ' Przenieś reports it for x and for y, and the row handlers still work.
                   Assert.Equal(komunikat, Ui.Dialogi(Sub() f.Button3.PerformClick()))
                   f.DataGridView1.Rows.RemoveAt(2)
                   Assert.Equal("2", f.Label3.Text)
                   ' Once the word row is removed the left table is numeric again, so this word in
                   ' its first row, with a lag of 1, must be reported on its own.
                   f.DataGridView1.Rows(0).Cells(0).Value = "abc"
                   f.NumericUpDown1.Value = 1
                   Assert.Equal(komunikat, Ui.Dialogi(Sub() f.Button3.PerformClick()))
                   ' On the right at the second Różnicuj, and in plain function mode.
                   Ui.Wpisz(f.DataGridView2, 1, 2, 3, 4)
                   ' One differencing of 1, 2, 3, 4 leaves three rows and sets the counter to 1;
                   ' removing a row later must bring Label4 to 3 - 1 = 2.
                   f.Button7.PerformClick()
                   f.DataGridView2.Rows(0).Cells(0).Value = "abc"
                   Assert.Equal(komunikat, Ui.Dialogi(Sub() f.Button7.PerformClick()))
                   Assert.Equal("Różnicuj (1)", f.Button7.Text)
                   Assert.Equal(komunikat, Ui.Dialogi(Sub() f.CheckBox1.Checked = True))
                   f.DataGridView2.Rows.RemoveAt(0)
                   Assert.Equal("2", f.Label4.Text)
               End Sub)
    End Sub

    <Fact>
    Sub ZwyklyWykresFunkcji()
        Ui.Run(Sub(f)
                   Ui.Wpisz(f.DataGridView2, 4, 5, 6)
                   ' Function mode numbers the left table 1, 2, 3, one number per right value, and
                   ' locks the left table, loading (Button1) and transfer (Button3).
                   f.CheckBox1.Checked = True
                   Assert.Equal({"1", "2", "3"}, Ui.Kolumna(f.DataGridView1))
                   Assert.False(f.DataGridView1.Enabled)
                   Assert.False(f.Button1.Enabled)
                   Assert.False(f.Button3.Enabled)
                   ' Leaving function mode empties the generated left column and unlocks all three
                   ' again.
                   f.CheckBox1.Checked = False
                   Assert.Empty(Ui.Kolumna(f.DataGridView1))
                   Assert.True(f.DataGridView1.Enabled)
                   Assert.True(f.Button1.Enabled)
                   Assert.True(f.Button3.Enabled)
                   ' The row handlers work again afterwards.
                   Ui.Wpisz(f.DataGridView1, 1, 2, 3)
                   Assert.True(f.Button6.Enabled)
                   f.DataGridView1.Rows.RemoveAt(0)
                   Assert.Equal("2", f.Label3.Text)
               End Sub)
    End Sub

    <Fact>
    Sub RoznicujICofnijPoObuStronach()
        Ui.Run(Sub(f)
                   ' Each triple is a table with its Różnicuj and undo buttons, the left side
                   ' first and then the right.
                   For Each strona In {(f.DataGridView1, f.Button6, f.Button9), (f.DataGridView2, f.Button7, f.Button10)}
                       Ui.Wpisz(strona.Item1, 1, 4, 9, 16)
                       ' First differences of the squares 1, 4, 9, 16 are 3, 5, 7 and second
                       ' differences are 2, 2; a single undo click must restore all four original
                       ' values and set the counter back to 0, not undo just the last step.
                       strona.Item2.PerformClick()
                       Assert.Equal({"3", "5", "7"}, Ui.Kolumna(strona.Item1))
                       strona.Item2.PerformClick()
                       Assert.Equal({"2", "2"}, Ui.Kolumna(strona.Item1))
                       Assert.Equal("Różnicuj (2)", strona.Item2.Text)
                       strona.Item3.PerformClick()
                       Assert.Equal({"1", "4", "9", "16"}, Ui.Kolumna(strona.Item1))
                       Assert.Equal("Różnicuj (0)", strona.Item2.Text)
                   Next
               End Sub)
    End Sub

    <Fact>
    Sub WpisaneWartosciTrafiajaDoDanych()
        Ui.Run(Sub(f)
                   Dim tabela = f.DataGridView1
                   ' Typed as a user types: into the new row, through the cell's editing control.
                   ' Mono then raises UserAddedRow, not RowsAdded.
                   Dim wpisz = Sub(tekst As String)
                                   tabela.CurrentCell = tabela.Rows(tabela.Rows.Count - 1).Cells(0)
                                   tabela.BeginEdit(True)
                                   tabela.EditingControl.Text = tekst
                                   tabela.EndEdit()
                               End Sub
                   For Each tekst In {"1", "4", "9", "16"}
                       wpisz(tekst)
                   Next
                   Assert.Equal("4", f.Label3.Text)
                   Assert.True(f.Button6.Enabled)
                   ' After Różnicuj the cells hold numbers; a value typed then joins them with no message.
                   f.Button6.PerformClick()
                   Assert.Empty(Ui.Dialogi(Sub() wpisz("9")))
                   Assert.Equal({"3", "5", "7", "9"}, Ui.Kolumna(tabela))
                   Assert.Equal("4", f.Label3.Text)
               End Sub)
    End Sub

    <Fact>
    Sub UpuszczonyTekstTrafiaDoKolejnychWierszy()
        Ui.Run(Sub(f)
                   Dim upuszczone As New DataObject(DataFormats.Text, "1;;2;3")
                   ' The ';' answers the modal dialog that the drop opens; split at each ';' the
                   ' text gives 1, an empty piece, 2 and 3, and the empty piece adds no row.
                   Ui.Dialogi(Sub() Ui.Zdarzenie(f.DataGridView1, "OnDragDrop", New DragEventArgs(upuszczone, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)), ";")
                   Assert.Equal({"1", "2", "3"}, Ui.Kolumna(f.DataGridView1))
                   Assert.Equal("3", f.Label3.Text)
                   ' A piece that is not a number is reported once and ends the paste.
                   upuszczone = New DataObject(DataFormats.Text, "1;x;3")
                   Assert.Equal({"jedno lub więcej danych w tabeli nie jest liczbą, sprawdź swoje dane."}, Ui.Dialogi(Sub() Ui.Zdarzenie(f.DataGridView1, "OnDragDrop", New DragEventArgs(upuszczone, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)), ";"))
                   ' The row before the bad piece stays and the bad piece itself is left in its
                   ' cell, yet Label3 counts only the number.
                   Assert.Equal({"1", "x"}, Ui.Kolumna(f.DataGridView1))
                   Assert.Equal("1", f.Label3.Text)
                   ' A dropped folder cannot be read: that is reported and the column stays.
                   upuszczone = New DataObject(DataFormats.FileDrop, {IO.Path.GetTempPath()})
                   Assert.Equal({"Nie można odczytać wybranego pliku."}, Ui.Dialogi(Sub() Ui.Zdarzenie(f.DataGridView1, "OnDragDrop", New DragEventArgs(upuszczone, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))))
                   Assert.Equal({"1", "x"}, Ui.Kolumna(f.DataGridView1))
               End Sub)
    End Sub

    <Fact>
    Sub WyczyscZMenuTabeli()
        Ui.Run(Sub(f)
                   Ui.Wpisz(f.DataGridView1, 1, 2, 3)
                   Ui.Menu(f.DataGridView1, "Wyczyść")
                   Assert.Empty(Ui.Kolumna(f.DataGridView1))
                   Assert.Equal("0", f.Label3.Text)
               End Sub)
    End Sub

    <Fact>
    Sub PrzywrocUstawieniaDomyslne()
        Ui.Run(Sub(f)
                   Ui.Wpisz(f.DataGridView2, 3, 5, 7.5)
                   ' The reset is tested from a busy state: function mode on, points plotted and a
                   ' linear curve fitted.
                   f.CheckBox1.Checked = True
                   f.Button4.PerformClick()
                   Ui.Menu(f.Wykres2, "Wstaw krzywą liniową dla sesji")
                   ' Button5 must empty both tables and zero their labels, leave function mode,
                   ' unlock the left table and allow new rows, and clear both series, both titles
                   ' and the error labels.
                   f.Button5.PerformClick()
                   Assert.Empty(Ui.Kolumna(f.DataGridView1))
                   Assert.Empty(Ui.Kolumna(f.DataGridView2))
                   Assert.Equal("0", f.Label3.Text)
                   Assert.Equal("0", f.Label4.Text)
                   Assert.False(f.CheckBox1.Checked)
                   Assert.True(f.DataGridView1.Enabled)
                   Assert.True(f.DataGridView1.AllowUserToAddRows)
                   Assert.Equal(0, f.Wykres2.Series(0).Points.Count)
                   Assert.Equal(0, f.Wykres2.Series(1).Points.Count)
                   Assert.Equal("", f.Wykres2.Titles(0).Text)
                   Assert.Equal("", f.Wykres2.Titles(1).Text)
                   Assert.Equal("0", f.Label8.Text)
                   Assert.Equal("0", f.Label9.Text)
               End Sub)
    End Sub
End Class
