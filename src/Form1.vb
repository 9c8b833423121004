''' <summary>
''' Form holding two series: dane is x, read from the left grid, and dane2 is y, read from the right
''' grid. The grids are the editable source, and the row event handlers rebuild the lists from them
''' unless kontroler is False. While AllowUserToAddRows is True each grid keeps a trailing new-row
''' placeholder, so data rows run from 0 to Rows.Count - 2 throughout this class.
''' </summary>
Public Class Form1
    Dim filename As String
    Dim filename2 As String
    Dim dane As New List(Of Double)
    Dim dane2 As New List(Of Double)
    ''' <summary>
    ''' Lag in rows between the two series, applied by Button3 and by Button4 when x is read from
    ''' the left grid.
    ''' </summary>
    Dim przesuniecie As Integer = 0
    ''' <summary>
    ''' alfa1, alfa0 and rodzaj are Public so other forms can read the last fitted curve. rodzaj is
    ''' 1 for linear, 2 logarithmic, 3 exponential, 4 power and 5 hyperbolic. Each fit declares
    ''' local alfa1 and alfa0 that hide these fields, so it must assign Me.alfa1 and Me.alfa0
    ''' explicitly.
    ''' </summary>
    Public alfa1 As Double
    Public alfa0 As Double
    Public rodzaj As Integer
    ''' <summary>
    ''' Copy of the left column taken at the first differencing step (level 0); Button9 restores it.
    ''' </summary>
    Dim danePrzedRozniocowaniem As New List(Of Double)
    ''' <summary>
    ''' Number of differencing steps applied to the left column. It is shown on Button6 and reset to
    ''' 0 when new data is dropped.
    ''' </summary>
    Dim PoziomZroznicowania1 As Integer = 0
    ''' <summary>
    ''' kontroler gates the RowsAdded and RowsRemoved handlers. Code that clears or refills a grid
    ''' itself sets it to False first. Otherwise each Rows.Add or Rows.Clear would rebuild dane or
    ''' dane2 from a half-filled grid and could show the not-a-number message midway.
    ''' </summary>
    Dim kontroler As Boolean = True
    Dim danePrzedRozniocowaniem2 As New List(Of Double)
    Dim PoziomZroznicowania2 As Integer = 0

    ''' <summary>
    ''' Loads the left series from the chosen file. It also resets the lag, the chart, the fit
    ''' titles and the RMSE/MSE labels, because any earlier fit no longer matches the data.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'przekazuje wybrane dane z Dialogu
        wczytajdane.Filter = "csv files|;*.csv;*.txt"
        wczytajdane.Title = "Select a csv file"
        ' Cleared so the dialog does not offer the designer's default file name.
        wczytajdane.FileName = ""

        Try
            With wczytajdane
                If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    DataGridView1.Rows.Clear()
                    filename = .FileName
                    dane.Clear()
                    TworzTabele(filename)
                    NumericUpDown1.Value = 0
                    przesuniecie = 0
                    Wykres2.Titles(0).Text = ""
                    Wykres2.Titles(1).Text = ""
                    Wykres2.Series(0).Points.Clear()
                    Wykres2.Series(1).Points.Clear()
                    Label8.Text = "0"
                    Label9.Text = "0"
                End If
            End With
        Catch ex As Exception
            MsgBox("Nie można odczytać wybranego pliku.")
        End Try
    End Sub

    ''' <summary>
    ''' Same as Button1_Click, for the right series.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'przekazuje wybrane dane z Dialogu
        wczytajdane2.Filter = "csv files|;*.csv;*.txt"
        wczytajdane2.Title = "Select a csv file"
        wczytajdane2.FileName = ""

        Try
            With wczytajdane2
                If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    DataGridView2.Rows.Clear()
                    filename2 = .FileName
                    dane2.Clear()
                    TworzTabele2(filename2)
                    NumericUpDown1.Value = 0
                    przesuniecie = 0
                    Wykres2.Titles(0).Text = ""
                    Wykres2.Titles(1).Text = ""
                    Wykres2.Series(0).Points.Clear()
                    Wykres2.Series(1).Points.Clear()
                    Label8.Text = "0"
                    Label9.Text = "0"
                End If
            End With
        Catch ex As Exception
            MsgBox("Nie można odczytać wybranego pliku.")
        End Try
    End Sub

    ''' <summary>
    ''' Fills the left grid and dane from a file of one value a line. The differencing level returns
    ''' to 0, as after a drop, because the new values are not derived from the stored copy.
    ''' </summary>
    Sub TworzTabele(ByVal filename As String)
        PoziomZroznicowania1 = 0
        Button6.Text = "Różnicuj (" + PoziomZroznicowania1.ToString() + ")"
        WczytajKolumne(filename, DataGridView1, dane)
        Label3.Text = dane.Count
        If DataGridView1.Rows.Count > 2 Then
            Button6.Enabled = True
        Else
            Button6.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same as TworzTabele, for the right grid, dane2 and Button7.
    ''' </summary>
    Sub TworzTabele2(ByVal filename As String)
        PoziomZroznicowania2 = 0
        Button7.Text = "Różnicuj (" + PoziomZroznicowania2.ToString() + ")"
        WczytajKolumne(filename, DataGridView2, dane2)
        Label4.Text = dane2.Count
        If DataGridView2.Rows.Count > 2 Then
            Button7.Enabled = True
        Else
            Button7.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Adds each non-blank line of the file, trimmed, as a row of tabela and a value of lista. The
    ''' first line that is not a number is reported once and ends the loading. kontroler is False
    ''' meanwhile, so the row handlers do not rebuild lista from the half-filled grid.
    ''' </summary>
    Private Sub WczytajKolumne(ByVal filename As String, ByVal tabela As DataGridView, ByVal lista As List(Of Double))
        Dim linie As String() = My.Computer.FileSystem.ReadAllText(filename).Split(New String() {vbLf}, StringSplitOptions.None)
        kontroler = False
        For Each linia In linie
            Dim wartosc As String = linia.Trim()
            If wartosc <> "" Then
                Try
                    lista.Add(Convert.ToDouble(wartosc))
                Catch ex As Exception
                    MsgBox("jedno lub więcej danych w tabeli nie jest liczbą, sprawdź swoje dane.")
                    Exit For
                End Try
                tabela.Rows.Add(wartosc)
            End If
        Next
        kontroler = True
    End Sub

    ''' <summary>
    ''' Builds a lagged pair from the left column alone. x takes rows przesuniecie to the last row,
    ''' and y takes rows 0 to last - przesuniecie, so x(i) pairs with the value przesuniecie rows
    ''' earlier. Example: values 1,2,3,4,5 with lag 2 give x = 3,4,5 and y = 1,2,3. The right grid
    ''' and dane2 are replaced with y.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        'przeniesienie danych
        kontroler = False ' przy przenoszeniu danych wywylam funkcje "DataGridView2_RowsRemoved" i "DataGridView1_RowsRemoved" wiec zeby te funkcje nie zmodynkowaly mi danych
        'wiec uzywam lokalnie takiego kontrolera
        '********obsługa błędów*********
        'tutaj sprawdzam czy na pewno podano liczbę, jesli nie informuje o tym komunikatami

        Try
            ' Convert.ToInt32 rounds the Decimal and throws OverflowException above Integer range,
            ' which the control's maximum allows. That case is reported and the lag is left
            ' unchanged.
            przesuniecie = Convert.ToInt32(NumericUpDown1.Value)
        Catch ex As Exception
            MsgBox("Wartość przesunięcia musi być liczbą całkowitą z przedziału od 0 - 999999999999999")
            kontroler = True
            Exit Sub
        End Try

        'zmieniam dane1 na dane 2 i uzupełniam też dane1
        'parametr przesuniecia nie mogy być mniejszy niż ilosc danych w kolumnie 1
        dane.Clear()
        ' Rows.Count includes the placeholder row, so the lag is compared with the data-row count.
        If DataGridView1.Rows.Count - 1 <= przesuniecie Then
            MsgBox("Zostało ustawione zbyt duże przesunięcie w stosunku do ilości danych w tabeli.")
        Else
            dane2.Clear()
            DataGridView2.Rows.Clear()

            'ustawiam kolory wierszy i wstawiam dane2

            For i = 0 To przesuniecie
                DataGridView1.Rows(i).Cells(0).Style.BackColor = Color.White
            Next
            ' Grey marks the rows that went into x.
            For i = przesuniecie To DataGridView1.Rows.Count - 2
                DataGridView1.Rows(i).Cells(0).Style.BackColor = Color.LightGray
                Try
                    dane.Add(DataGridView1.Rows(i).Cells(0).Value)
                Catch ex As Exception
                    MsgBox("jedno lub więcej danych w tabeli nie jest liczbą, sprawdź swoje dane.")
                    kontroler = True
                    Exit Sub
                End Try
            Next
            '**** Uzupełniam dane 2
            For i = 0 To DataGridView1.Rows.Count - 2 - przesuniecie
                Try
                    dane2.Add(DataGridView1.Rows(i).Cells(0).Value)
                Catch ex As Exception
                    MsgBox("jedno lub więcej danych w tabeli nie jest liczbą, sprawdź swoje dane.")
                    kontroler = True
                    Exit Sub
                End Try
            Next

            '**** Uzupełninie Zawartosci DataGridView2 tak zeby zawierala to z dane2
            For i = 0 To dane2.Count - 1
                DataGridView2.Rows.Add()
                DataGridView2.Rows(i).Cells(0).Style.BackColor = Color.LightGray
                DataGridView2.Rows(i).Cells(0).Value = dane2(i)
            Next
            'pokazuje ilość danych we wszystkich kolumnach
            Label4.Text = dane2.Count
            Label3.Text = dane.Count

            Wykres2.Titles(0).Text = ""
            Wykres2.Titles(1).Text = ""
            Wykres2.Series(0).Points.Clear()
            Wykres2.Series(1).Points.Clear()

        End If
        kontroler = True
    End Sub

    ''' <summary>
    ''' Rebuilds both lists from the grids and draws the scatter. Button8 is disabled because
    ''' drawing removes any fitted curve, and menuChoice enables it again after the next fit.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Button8.Enabled = False
        'Tutaj sprawdzam czy dane są dobre
        'jesli dane są dobre to uruchamiam funkcje tworzącą wykres, a jesli nie to
        'wyswietlam odpowiedni komunikat
        dane.Clear()
        dane2.Clear()
        'przekazuje dane z wybranych kolumn do tablicy

        If DataGridView2.Rows.Count - 2 >= 0 Then
            For nr = 0 To DataGridView2.Rows.Count - 2
                Try
                    dane2.Add(Convert.ToDouble(DataGridView2.Rows(nr).Cells(0).Value))
                Catch ex As Exception
                    MsgBox("jedno lub więcej danych w tabeli nie jest liczbą, sprawdź swoje dane.")
                    Exit Sub
                End Try
            Next
        End If

        ' In plain function mode x is the 1-based position of each y value, and the left grid is
        ' ignored.
        If CheckBox1.Checked = True Then
            If dane2.Count <> 0 Then
                For i = 0 To dane2.Count - 1
                    dane.Add(i + 1)
                Next
            End If
        Else
            '---------------------------------------------------wstawanie danych z tabeli1 do dane
            If DataGridView1.Rows.Count - 2 >= przesuniecie Then
                For nr = przesuniecie To DataGridView1.Rows.Count - 2
                    Try
                        dane.Add(Convert.ToDouble(DataGridView1.Rows(nr).Cells(0).Value))
                    Catch ex As Exception
                        MsgBox("jedno lub więcej danych w tabeli nie jest liczbą, sprawdź swoje dane.")
                        Exit Sub
                    End Try
                Next
            End If
        End If


        'sprawdzam czy danych jest tyle samo
        If dane2.Count <> dane.Count Then
            MsgBox("Dane muszą być ilościowo równe.")
            Exit Sub
        End If
        'sprawdzam czy dane tabeli sa ilościowo różne od 0
        If dane2.Count = 0 Then
            MsgBox("Tabela 'Dane 2' nie zawiera zmiennych")
            Exit Sub
        End If

        'jesli wszystkie wyzej wymienione warunki sa spełnione zacznij tworzyc wykres
        Tworz_wykres_rozrzutu(0)
        Label4.Text = dane2.Count
        Label3.Text = dane.Count
    End Sub

    ''' <summary>
    ''' Rebuilds dane2 from the right grid after rows are deleted. Differencing is enabled only
    ''' while Rows.Count &gt; 2, that is, with at least two data rows besides the placeholder.
    ''' </summary>
    Private Sub DataGridView2_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DataGridView2.RowsRemoved
        'Gdy zostaną usunięte pola z tabeli to program uaktualnia dane przekazywane do programu
        If kontroler = True Then
            dane2.Clear()
            ' A grid holding only the placeholder row gives Rows.Count - 2 = -1, which leaves the
            ' list empty.
            If DataGridView2.Rows.Count - 2 >= 0 Then
                For nr = 0 To DataGridView2.Rows.Count - 2
                    Try
                        dane2.Add(Convert.ToDouble(DataGridView2.Rows(nr).Cells(0).Value))
                    Catch ex As Exception
                        MsgBox("jedno lub więcej danych w tabeli nie jest liczbą, sprawdź swoje dane.")
                        Exit Sub
                    End Try
                Next
            End If

            Label4.Text = dane2.Count
            If DataGridView2.Rows.Count > 2 Then
                Button7.Enabled = True
            Else
                Button7.Enabled = False
            End If
        End If
    End Sub


    ''' <summary>
    ''' Same as DataGridView2_RowsRemoved, for the left grid, dane and Button6.
    ''' </summary>
    Private Sub DataGridView1_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles DataGridView1.RowsRemoved
        'Gdy zostaną usunięte pola z tabeli to program uaktualnia dane przekazywane do programu
        If kontroler = True Then
            dane.Clear()
            If DataGridView1.Rows.Count - 2 >= 0 Then
                For nr = 0 To DataGridView1.Rows.Count - 2
                    Try
                        dane.Add(Convert.ToDouble(DataGridView1.Rows(nr).Cells(0).Value))
                    Catch ex As Exception
                        MsgBox("jedno lub więcej danych w tabeli nie jest liczbą, sprawdź swoje dane.")
                        Exit Sub
                    End Try
                Next
            End If
            Label3.Text = dane.Count
            If DataGridView1.Rows.Count > 2 Then
                Button6.Enabled = True
            Else
                Button6.Enabled = False
            End If
        End If
    End Sub

    Private Sub Tworz_wykres_rozrzutu(ByVal wart As Integer)
        'ustawiam danie na wartosci sformatowane
        Wykres2.ChartAreas(0).AxisY.LabelStyle.Format = "N2"
        ' With one point Min equals Max, which would give the Y axis zero height. The range is
        ' widened by half the value's size on each side, so 10 gives an axis from 5 to 15 and -10
        ' one from -15 to -5. A value of 0 is widened by 1.
        If (dane2.Count = 1) Then
            Dim polowa As Double = If(dane2.Min() = 0, 1, 0.5 * Math.Abs(dane2.Min()))
            Wykres2.ChartAreas(0).AxisY.Minimum = dane2.Min() - polowa
            Wykres2.ChartAreas(0).AxisY.Maximum = dane2.Max() + polowa
        Else
            Wykres2.ChartAreas(0).AxisY.Minimum = dane2.Min()
            Wykres2.ChartAreas(0).AxisY.Maximum = dane2.Max()
        End If
        Wykres2.ChartAreas(0).AxisY.LabelStyle.Format = "N3"
        Wykres2.ChartAreas(0).AxisX.LabelStyle.Format = "N3"


        ' Value labels and square markers are shown only up to 20 points; above that both are
        ' turned off.
        If dane.Count <= 20 Then
            'ustawiam funkcje Wyświetlającą wartości liczba przy punkacha wykresu, gdy danych jest <= 20
            Wykres2.Series(0).IsValueShownAsLabel = True
            Wykres2.Series(0).LabelFormat = "N4"
            Wykres2.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Square
            Wykres2.Series(0).MarkerSize = 5
        Else
            'ustawiam funkcje Wyswietlajaca jako Label liczby wartości bez punkchow
            Wykres2.Series(0).IsValueShownAsLabel = False
            Wykres2.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.None
        End If
        'ustawiam typ wykresu i usuwam punkty wykresu
        Wykres2.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Point
        ' The series are cleared and renamed here and in each fit, so code reaches them by index 0
        ' (the scatter) and 1 (the fitted curve), never by name.
        Wykres2.Series(0).Points.Clear()
        'ustawiam nazwe słupka
        Wykres2.Series(0).Name = "yt"
        'ustawiam grubosc linii
        Wykres2.Series(0).BorderWidth = 2
        'usuwam punkty linii regresji
        Wykres2.Series(1).Points.Clear()
        'ustawiam aby nie wysweitlala sie legenda wykresu (ta z prawego górnego rogą)
        Wykres2.Series(0).IsVisibleInLegend = False
        Wykres2.Series(1).IsVisibleInLegend = False

        'usuwam równanie i R^2
        Wykres2.Titles(0).Text = ""
        Wykres2.Titles(1).Text = ""

        'dodaje punkty do wykresu
        For i = 0 To dane.Count - 1
            Wykres2.Series(0).Points.AddXY(dane(i), dane2(i))
        Next

    End Sub

    ''' <summary>
    ''' Draws the 1-based row number into the row header. The header width only ever grows, to the
    ''' text width plus 20 pixels, so numbers with more digits stay visible.
    ''' </summary>
    Private Sub DataGridView1_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles DataGridView1.RowPostPaint
        'uzupełniam komórki opisem tabeli(indesem komórki)

        Dim rowIdx As String = (e.RowIndex + 1).ToString()

        Dim sizeOfText As SizeF = e.Graphics.MeasureString(rowIdx, Me.Font)
        If Me.DataGridView1.RowHeadersWidth < CInt(sizeOfText.Width + 20) Then

            Me.DataGridView1.RowHeadersWidth = CInt(sizeOfText.Width + 20)
        End If

        Dim b As Brush = SystemBrushes.ControlText

        ' The text is centred vertically: a row height of 22 and a text height of 13 place it 4.5
        ' pixels below the top of the row.
        e.Graphics.DrawString(rowIdx, Me.Font, b, e.RowBounds.Location.X + 15, _
            e.RowBounds.Location.Y + ((e.RowBounds.Height - sizeOfText.Height) / 2))


    End Sub

    Private Sub DataGridView2_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs) Handles DataGridView2.RowPostPaint
        Dim rowIdx As String = (e.RowIndex + 1).ToString()

        Dim sizeOfText As SizeF = e.Graphics.MeasureString(rowIdx, Me.Font)
        If Me.DataGridView2.RowHeadersWidth < CInt(sizeOfText.Width + 20) Then

            Me.DataGridView2.RowHeadersWidth = CInt(sizeOfText.Width + 20)
        End If

        Dim b As Brush = SystemBrushes.ControlText

        e.Graphics.DrawString(rowIdx, Me.Font, b, e.RowBounds.Location.X + 15, e.RowBounds.Location.Y + ((e.RowBounds.Height - sizeOfText.Height) / 2))
    End Sub

    ''' <summary>
    ''' Returns the form to its starting state: both grids and lists emptied, lag 0, plain function
    ''' mode off, and the left grid editable and accepting drops again.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        dane.Clear()
        dane2.Clear()
        przesuniecie = 0
        DataGridView1.Rows.Clear()
        DataGridView2.Rows.Clear()
        Wykres2.Series(0).Points.Clear()

        dane.Clear()
        DataGridView1.Rows.Clear()
        DataGridView1.Enabled = True
        Button1.Enabled = True
        Button3.Enabled = True
        DataGridView1.AllowUserToAddRows = True

        Wykres2.Titles(0).Text = ""
        Wykres2.Titles(1).Text = ""
        Wykres2.Series(0).Points.Clear()
        Wykres2.Series(1).Points.Clear()

        CheckBox1.Checked = False
        Label8.Text = "0"
        Label9.Text = "0"
        DataGridView1.AllowDrop = True


    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("http://wykresy.example/index.php/pomoc-i-obsluga-programu-do-generowania-wykresow-rozrzutu")
    End Sub

    ''' <summary>
    ''' A new context menu is built on every right click, and the Tag values 1 to 5 and 7 select the
    ''' action in menuChoice. Nothing is offered while the scatter has no points, because the fits
    ''' draw across the X range of the plotted data.
    ''' </summary>
    Private Sub Wykres2_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Wykres2.MouseUp

        'Sprawdzam czy zostało wciśnięty prawy klawisz myszy, czy na pewno dane w tabeli są dobre
        If Wykres2.Series(0).Points.Count = 0 Then
            Exit Sub
        End If
        If e.Button <> Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If

        Dim objTSS As New ContextMenuStrip()
        Dim objT1 As ToolStripItem = objTSS.Items.Add("Wstaw krzywą liniową dla sesji")
        objT1.Tag = 1
        AddHandler objT1.Click, AddressOf menuChoice

        Dim objT2 As ToolStripItem = objTSS.Items.Add("Wstaw krzywą logarytmiczną dla sesji")
        objT2.Tag = 2
        AddHandler objT2.Click, AddressOf menuChoice

        Dim objT3 As ToolStripItem = objTSS.Items.Add("Wstaw krzywą wykładniczą dla sesji")
        objT3.Tag = 3
        AddHandler objT3.Click, AddressOf menuChoice

        Dim objT4 As ToolStripItem = objTSS.Items.Add("Wstaw krzywą potęgową dla sesji")
        objT4.Tag = 4
        AddHandler objT4.Click, AddressOf menuChoice

        Dim objT5 As ToolStripItem = objTSS.Items.Add("Wstaw krzywą hiperboliczną dla sesji")
        objT5.Tag = 5
        AddHandler objT5.Click, AddressOf menuChoice

        Dim objT7 As ToolStripItem = objTSS.Items.Add("Wyczyść wykres")
        objT7.Tag = 7

        AddHandler objT7.Click, AddressOf menuChoice

        objTSS.Show(Wykres2, e.Location)
    End Sub

    ''' <summary>
    ''' Runs the fit chosen by Tag. Forecasting through Button8 is enabled only after a fit, because
    ''' it receives the RMSE and MSE labels. Clearing the curve disables it again and resets both
    ''' labels to 0.
    ''' </summary>
    Private Sub menuChoice(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim menuSelection As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Select Case menuSelection.Tag
            Case 1
                regresjaLiniowa()
                Button8.Enabled = True
            Case 2
                regresjalogarytmiczna()
                Button8.Enabled = True
            Case 3
                regresjawykladnicza()
                Button8.Enabled = True

            Case 4
                regresjapotegowa()
                Button8.Enabled = True
            Case 5
                regresjahiperboliczna()
                Button8.Enabled = True

            Case 7
                Button8.Enabled = False
                Wykres2.Series(1).Points.Clear()
                Wykres2.Titles(0).Text = ""
                Wykres2.Titles(1).Text = ""
                Wykres2.Series(1).IsVisibleInLegend = False
                Label8.Text = "0"
                Label9.Text = "0"
        End Select
    End Sub

    Sub regresjaLiniowa()
        'Linia regresji:
        Dim alfa1 As Double 'współczynnik kiernukowy prostej (miara tangensa alfa takiej prosztej)
        Dim alfa0 As Double 'współczynnik przesunięcia
        Dim zmienna_pomocnicza_pierwsza As Double = 0 's1 
        Dim zmienna_pomocnicza_druga_licznik As Integer = dane.Count 's2 to licznik ile jest zmiennych
        Dim zmienna_pomocnicza_trzecia As Double = 0 's3
        Dim zmienna_pomocnicza_czwarta As Double = 0 's4
        Dim zmienna_pomocnicza_piata As Double = 0 's5
        'RMSE:
        Dim MSE As Double
        Dim zmienna_pomocnicza_do_RMSE As Double = 0
        Dim pierwiastek_z_MSE As Double
        'R^2:
        Dim srednia_y As Double = 0
        Dim licznik_R_kwadrat As Double = 0
        Dim mianownik_R_kwadrat As Double = 0


        '-- Liczę s2,s3,s4,s5 i nadaje ich wartosci do powyzszych zmieni pomocniczych--
        For i = 0 To dane.Count - 1
            zmienna_pomocnicza_pierwsza = zmienna_pomocnicza_pierwsza + dane(i) * dane2(i)
            zmienna_pomocnicza_trzecia = zmienna_pomocnicza_trzecia + dane(i) ^ 2
            zmienna_pomocnicza_czwarta = zmienna_pomocnicza_czwarta + dane(i)
            zmienna_pomocnicza_piata = zmienna_pomocnicza_piata + dane2(i)
        Next

        '-- Liczę współczynniki alfa1 i alfa0 --
        alfa1 = (zmienna_pomocnicza_druga_licznik * zmienna_pomocnicza_pierwsza - zmienna_pomocnicza_czwarta * zmienna_pomocnicza_piata) / (zmienna_pomocnicza_druga_licznik * zmienna_pomocnicza_trzecia - zmienna_pomocnicza_czwarta ^ 2)
        alfa0 = (zmienna_pomocnicza_piata * zmienna_pomocnicza_trzecia - zmienna_pomocnicza_czwarta * zmienna_pomocnicza_pierwsza) / (zmienna_pomocnicza_druga_licznik * zmienna_pomocnicza_trzecia - zmienna_pomocnicza_czwarta ^ 2)

        Me.alfa1 = alfa1
        Me.alfa0 = alfa0
        rodzaj = 1
        'sprawdzam czy to dodatnia czy ujemna prosta wykresu wyświetlam informacje
        If alfa1 < 0 Then
            Wykres2.Titles(0).Text = "f(x)=" + alfa0.ToString() + alfa1.ToString() + "*x"
        Else
            Wykres2.Titles(0).Text = "f(x)=" + alfa0.ToString() + " + " + alfa1.ToString() + "*x"
        End If
        Wykres2.ChartAreas(0).AxisY.LabelStyle.Format = "N2"

        'ustawiam parametry linii regresji aby wyswietlala sie jako linia z normałnym rozrzutem danych
        Wykres2.Series(1).Points.Clear() 'czyszczę serie aby pozniej wygodniej  ( bez martwienia o usunięci punktó) dodawaćdo  niej elementy 
        Wykres2.Series(1).IsVisibleInLegend = True 'sprawiam aby była widzoczna w legendzie
        Wykres2.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line 'ustawiam serie aby wyswietlalo sie jako LINEAR REGRESION
        Wykres2.Series(1).Points.Clear() 'usuwam wszystkie punkty z serii aby zastapic je axist xy
        Wykres2.Series(1).Name = "Regresja liniowa" 'ustawiam nazwę z legendzie
        Wykres2.Series(1).BorderWidth = 1 'ustawiam szerokosc linii na 1

        Dim pozycjaNaOsiXPoczatkowa As Double
        Dim pozycjaNaOsiXKoncowa As Double
        Dim krokWyswietlania As Double

        pozycjaNaOsiXPoczatkowa = Wykres2.ChartAreas(0).AxisX.Minimum ' poczatkowa pozycja na wykresie AxsiX
        pozycjaNaOsiXKoncowa = Wykres2.ChartAreas(0).AxisX.Maximum 'koncowa pozycja na wykresie AxsiX
        ' The curve is sampled at steps of 1% of the visible X range, about 100 points. Example: a
        ' range of 0 to 10 gives a step of 0.1.
        krokWyswietlania = (Wykres2.ChartAreas(0).AxisX.Maximum - Wykres2.ChartAreas(0).AxisX.Minimum) * 0.01 'Odstęp miedzy punktami (liczony jako procent z przedziału wykresu osi X)

        For i = pozycjaNaOsiXPoczatkowa To pozycjaNaOsiXKoncowa Step krokWyswietlania 'dodaje w pętli wszystkie równych sobie odstępujących pkt wykresu 
            Wykres2.Series(1).Points.AddXY(i, alfa0 + alfa1 * i) 'w miejscu "i" o pole deltaOdleglosc dodaje dodatkowy przypisany obliczonym parametrom punkt
        Next

        ' Repeatedly adding a fractional step can stop just short of the maximum, so the end point
        ' is added explicitly and the line reaches the right edge.
        Wykres2.Series(1).Points.AddXY(Wykres2.ChartAreas(0).AxisX.Maximum, alfa0 + alfa1 * Wykres2.ChartAreas(0).AxisX.Maximum)

        '*********************************************************************************************************************************************
        '*********************************************************************************************************************************************
        '***************************************************    RMSE MSE R^2      ********************************************************************
        '*********************************************************************************************************************************************

        '-- Liczę RMSE --
        For i = 0 To dane2.Count - 1
            zmienna_pomocnicza_do_RMSE = zmienna_pomocnicza_do_RMSE + (dane2(i) - (alfa0 + (alfa1 * dane(i)))) ^ 2
        Next
        ' MSE divides by n, not n - 2, and RMSE is its square root. Both labels are rounded to 5
        ' places, and these are the texts Button8 passes on.
        MSE = zmienna_pomocnicza_do_RMSE / zmienna_pomocnicza_druga_licznik
        pierwiastek_z_MSE = Math.Sqrt(MSE)
        Label8.Text = Math.Round(pierwiastek_z_MSE, 5).ToString()
        Label9.Text = Math.Round(MSE, 5).ToString()

        '-- Liczę R_kwadrat --
        For i = 0 To dane2.Count - 1
            srednia_y = srednia_y + dane2(i)
        Next
        srednia_y = srednia_y / zmienna_pomocnicza_druga_licznik ' srednia ilosc nie moze zachodzic w petli
        For i = 0 To dane2.Count - 1
            mianownik_R_kwadrat = mianownik_R_kwadrat + ((dane2(i) - srednia_y) ^ 2)
        Next
        For i = 0 To dane2.Count - 1
            licznik_R_kwadrat = licznik_R_kwadrat + ((alfa0 + (alfa1 * dane(i)) - srednia_y) ^ 2)
        Next

        'wyswietlam wspolczynnik determinacji R^2
        Wykres2.Titles(1).Text = "R^2=" + (licznik_R_kwadrat / mianownik_R_kwadrat).ToString()
    End Sub

    ''' <summary>
    ''' Fits y = alfa0 + alfa1·ln x using the linear formulas with ln x in place of x. Math.Log
    ''' gives -Infinity at 0 and NaN for negative x, so every x must be positive for finite
    ''' coefficients.
    ''' </summary>
    Sub regresjalogarytmiczna()
        'Linia regresji:
        Dim alfa1 As Double
        Dim alfa0 As Double
        Dim zmienna_pomocnicza_pierwsza As Double = 0 's1 
        Dim zmienna_pomocnicza_druga_licznik As Integer = dane.Count 's2 to licznik ile jest zmiennych
        Dim zmienna_pomocnicza_trzecia As Double = 0 's3
        Dim zmienna_pomocnicza_czwarta As Double = 0 's4
        Dim zmienna_pomocnicza_piata As Double = 0 's5
        'RMSE:
        Dim MSE As Double
        Dim zmienna_pomocnicza_do_RMSE As Double = 0
        Dim pierwiastek_z_MSE As Double
        'R^2:
        Dim srednia_y As Double = 0
        Dim licznik_R_kwadrat As Double = 0
        Dim mianownik_R_kwadrat As Double = 0


        '-- Liczę s2,s3,s4,s5 i nadaje ich wartosci do powyzszych zmieni pomocniczych--
        For i = 0 To dane.Count - 1
            zmienna_pomocnicza_pierwsza = zmienna_pomocnicza_pierwsza + Math.Log(dane(i)) * dane2(i)
            zmienna_pomocnicza_trzecia = zmienna_pomocnicza_trzecia + Math.Log(dane(i)) * Math.Log(dane(i))
            zmienna_pomocnicza_czwarta = zmienna_pomocnicza_czwarta + Math.Log(dane(i))
            zmienna_pomocnicza_piata = zmienna_pomocnicza_piata + dane2(i)
        Next


        '-- Liczę współczynniki alfa1 i alfa0 --

        alfa1 = (zmienna_pomocnicza_druga_licznik * zmienna_pomocnicza_pierwsza - zmienna_pomocnicza_czwarta * zmienna_pomocnicza_piata) / (zmienna_pomocnicza_druga_licznik * zmienna_pomocnicza_trzecia - zmienna_pomocnicza_czwarta ^ 2)
        alfa0 = (zmienna_pomocnicza_piata * zmienna_pomocnicza_trzecia - zmienna_pomocnicza_czwarta * zmienna_pomocnicza_pierwsza) / (zmienna_pomocnicza_druga_licznik * zmienna_pomocnicza_trzecia - zmienna_pomocnicza_czwarta ^ 2)

        'sprawdzam czy to dodatnia czy ujemna prosta wykresu wyświetlam informacje
        If alfa1 < 0 Then
            Wykres2.Titles(0).Text = "f(x)=" + alfa0.ToString() + alfa1.ToString() + "*ln(x)"
        Else
            Wykres2.Titles(0).Text = "f(x)=" + alfa0.ToString() + " + " + alfa1.ToString() + "*ln(x)"
        End If
        Me.alfa1 = alfa1
        Me.alfa0 = alfa0
        'ustawiam zmienna rodzaj na 2 czyli oznaczam ciąg linii regresji jako logarytmiczna
        rodzaj = 2

        Wykres2.ChartAreas(0).AxisY.LabelStyle.Format = "N2"

        'ustawiam parametry linii regresji aby wyswietlala sie jako linia z normałnym rozrzutem danych
        Wykres2.Series(1).Points.Clear() 'czyszczę serie aby pozniej wygodniej  ( bez martwienia o usunięci punktó) dodawaćdo  niej elementy 
        Wykres2.Series(1).IsVisibleInLegend = True 'sprawiam aby była widzoczna w legendzie
        Wykres2.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Spline 'ustawiam serie aby wyswietlala sie jako krzywa
        Wykres2.Series(1).Points.Clear() 'usuwam wszystkie punkty z serii aby zastapic je axist xy
        Wykres2.Series(1).Name = "Regresja logarytmiczna" 'ustawiam nazwę z legendzie
        Wykres2.Series(1).BorderWidth = 1 'ustawiam szerokosc linii na 1

        Dim pozycjaNaOsiXPoczatkowa As Double
        Dim pozycjaNaOsiXKoncowa As Double
        Dim krokWyswietlania As Double

        pozycjaNaOsiXPoczatkowa = Wykres2.ChartAreas(0).AxisX.Minimum ' poczatkowa pozycja na wykresie AxsiX
        pozycjaNaOsiXKoncowa = Wykres2.ChartAreas(0).AxisX.Maximum 'koncowa pozycja na wykresie AxsiX
        krokWyswietlania = (Wykres2.ChartAreas(0).AxisX.Maximum - Wykres2.ChartAreas(0).AxisX.Minimum) * 0.01 'Odstęp miedzy punktami (liczony jako procent z przedziału wykresu osi X)

        For i = pozycjaNaOsiXPoczatkowa To pozycjaNaOsiXKoncowa Step krokWyswietlania 'dodaje w pętli wszystkie równych sobie odstępujących pkt wykresu 
            ' Skips x = 0 along the sampled range, where ln would be -Infinity.
            If i <> 0 Then
                Wykres2.Series(1).Points.AddXY(i, alfa0 + alfa1 * Math.Log(i)) 'w miejscu "i" o pole deltaOdleglosc dodaje dodatkowy przypisany obliczonym parametrom punkt
            End If
        Next

        If Wykres2.ChartAreas(0).AxisX.Maximum <> 0 Then
            Wykres2.Series(1).Points.AddXY(Wykres2.ChartAreas(0).AxisX.Maximum, alfa0 + alfa1 * Math.Log(Wykres2.ChartAreas(0).AxisX.Maximum))
        End If
        '*********************************************************************************************************************************************
        '*********************************************************************************************************************************************
        '***************************************************    RMSE MSE R^2      ********************************************************************
        '*********************************************************************************************************************************************
        '-- Liczę RMSE --
        For i = 0 To dane2.Count - 1
            zmienna_pomocnicza_do_RMSE = zmienna_pomocnicza_do_RMSE + (dane2(i) - (alfa0 + (alfa1 * Math.Log(dane(i))))) ^ 2
        Next
        MSE = zmienna_pomocnicza_do_RMSE / zmienna_pomocnicza_druga_licznik
        pierwiastek_z_MSE = Math.Sqrt(MSE)
        Label8.Text = Math.Round(pierwiastek_z_MSE, 5).ToString()
        Label9.Text = Math.Round(MSE, 5).ToString()
        '-- Liczę R_kwadrat --
        For i = 0 To dane2.Count - 1
            srednia_y = srednia_y + dane2(i)
        Next
        srednia_y = srednia_y / zmienna_pomocnicza_druga_licznik ' srednia ilosc nie moze zachodzic w petli
        For i = 0 To dane2.Count - 1
            mianownik_R_kwadrat = mianownik_R_kwadrat + ((dane2(i) - srednia_y) ^ 2)
        Next
        For i = 0 To dane2.Count - 1
            licznik_R_kwadrat = licznik_R_kwadrat + ((alfa0 + (alfa1 * Math.Log(dane(i))) - srednia_y) ^ 2)
        Next

        'wyswietlam wspolczynnik determinacji R^2
        Wykres2.Titles(1).Text = "R^2=" + (licznik_R_kwadrat / mianownik_R_kwadrat).ToString()
    End Sub

    ''' <summary>
    ''' Fits y = e^(alfa0 + alfa1·x) by a straight line through (x, ln y). Every y must be positive,
    ''' since Math.Log gives -Infinity at 0 and NaN below it.
    ''' </summary>
    Sub regresjawykladnicza()
        'Linia regresji:
        Dim alfa1 As Double
        Dim alfa0 As Double
        Dim zmienna_pomocnicza_pierwsza As Double = 0 's1 
        Dim zmienna_pomocnicza_druga_licznik As Integer = dane.Count 's2 to licznik ile jest zmiennych
        Dim zmienna_pomocnicza_trzecia As Double = 0 's3
        Dim zmienna_pomocnicza_czwarta As Double = 0 's4
        Dim zmienna_pomocnicza_piata As Double = 0 's5
        'RMSE:
        Dim MSE As Double
        Dim zmienna_pomocnicza_do_RMSE As Double = 0
        Dim pierwiastek_z_MSE As Double
        'R^2:
        Dim srednia_y As Double = 0
        Dim licznik_R_kwadrat As Double = 0
        Dim mianownik_R_kwadrat As Double = 0


        '-- Liczę s2,s3,s4,s5 i nadaje ich wartosci do powyzszych zmieni pomocniczych--
        For i = 0 To dane.Count - 1
            zmienna_pomocnicza_pierwsza = zmienna_pomocnicza_pierwsza + dane(i) * Math.Log(dane2(i))
            zmienna_pomocnicza_trzecia = zmienna_pomocnicza_trzecia + dane(i) * dane(i)
            zmienna_pomocnicza_czwarta = zmienna_pomocnicza_czwarta + dane(i)
            zmienna_pomocnicza_piata = zmienna_pomocnicza_piata + Math.Log(dane2(i))
        Next


        '-- Liczę współczynniki alfa1 i alfa0 --

        alfa1 = (zmienna_pomocnicza_druga_licznik * zmienna_pomocnicza_pierwsza - zmienna_pomocnicza_czwarta * zmienna_pomocnicza_piata) / (zmienna_pomocnicza_druga_licznik * zmienna_pomocnicza_trzecia - zmienna_pomocnicza_czwarta ^ 2)
        ' This is the intercept of the straight line through (x, ln y), in mean form: (Σln y −
        ' alfa1·Σx)/n. Example: y = e^(1+2x) at x = 0 and 1 gives ln y = 1 and 3, so alfa1 = 2 and
        ' alfa0 = (4 − 2·1)/2 = 1.
        alfa0 = (zmienna_pomocnicza_piata - alfa1 * zmienna_pomocnicza_czwarta) / zmienna_pomocnicza_druga_licznik

        Wykres2.ChartAreas(0).AxisY.LabelStyle.Format = "N2"
        'wyswietlam równianie funkcji z parametrami po przecinku
        Wykres2.Titles(0).Text = "f(x)= e^(" + alfa0.ToString() + "+" + alfa1.ToString + "* x)"
        Me.alfa1 = alfa1
        Me.alfa0 = alfa0
        rodzaj = 3

        'ustawiam parametry linii regresji aby wyswietlala sie jako linia z normałnym rozrzutem danych
        Wykres2.Series(1).Points.Clear() 'czyszczę serie aby pozniej wygodniej  ( bez martwienia o usunięci punktó) dodawaćdo  niej elementy 
        Wykres2.Series(1).IsVisibleInLegend = True 'sprawiam aby była widzoczna w legendzie
        Wykres2.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Spline 'ustawiam serie aby wyswietlala sie jako krzywa
        Wykres2.Series(1).Points.Clear() 'usuwam wszystkie punkty z serii aby zastapic je axist xy
        Wykres2.Series(1).Name = "Regresja wykładnicza" 'ustawiam nazwę z legendzie
        Wykres2.Series(1).BorderWidth = 1 'ustawiam szerokosc linii na 1

        Dim pozycjaNaOsiXPoczatkowa As Double
        Dim pozycjaNaOsiXKoncowa As Double
        Dim krokWyswietlania As Double

        pozycjaNaOsiXPoczatkowa = Wykres2.ChartAreas(0).AxisX.Minimum ' poczatkowa pozycja na wykresie AxsiX
        pozycjaNaOsiXKoncowa = Wykres2.ChartAreas(0).AxisX.Maximum 'koncowa pozycja na wykresie AxsiX
        krokWyswietlania = (Wykres2.ChartAreas(0).AxisX.Maximum - Wykres2.ChartAreas(0).AxisX.Minimum) * 0.01 'Odstęp miedzy punktami (liczony jako procent z przedziału wykresu osi X)

        For i = pozycjaNaOsiXPoczatkowa To pozycjaNaOsiXKoncowa Step krokWyswietlania 'dodaje w pętli wszystkie równych sobie odstępujących pkt wykresu 
            Wykres2.Series(1).Points.AddXY(i, Math.Exp(alfa0 + alfa1 * i)) 'w miejscu "i" o pole deltaOdleglosc dodaje dodatkowy przypisany obliczonym parametrom punkt
        Next

        Wykres2.Series(1).Points.AddXY(Wykres2.ChartAreas(0).AxisX.Maximum, Math.Exp(alfa0 + alfa1 * Wykres2.ChartAreas(0).AxisX.Maximum))

        '*********************************************************************************************************************************************
        '*********************************************************************************************************************************************
        '***************************************************    RMSE MSE R^2      ********************************************************************
        '*********************************************************************************************************************************************

        '-- Liczę RMSE --
        For i = 0 To dane2.Count - 1
            ' Errors use e^(alfa0 + alfa1·x) on the original y scale, not the log-scale residuals
            ' that the fit minimised.
            zmienna_pomocnicza_do_RMSE = zmienna_pomocnicza_do_RMSE + (dane2(i) - (Math.Exp(alfa0 + (alfa1 * dane(i))))) ^ 2
        Next
        MSE = zmienna_pomocnicza_do_RMSE / zmienna_pomocnicza_druga_licznik
        pierwiastek_z_MSE = Math.Sqrt(MSE)
        Label8.Text = Math.Round(pierwiastek_z_MSE, 5).ToString()
        Label9.Text = Math.Round(MSE, 5).ToString()

        '-- Liczę R_kwadrat --
        For i = 0 To dane2.Count - 1
            srednia_y = srednia_y + dane2(i)
        Next
        srednia_y = srednia_y / zmienna_pomocnicza_druga_licznik ' srednia ilosc nie moze zachodzic w petli
        For i = 0 To dane2.Count - 1
            mianownik_R_kwadrat = mianownik_R_kwadrat + ((dane2(i) - srednia_y) ^ 2)
        Next
        For i = 0 To dane2.Count - 1
            licznik_R_kwadrat = licznik_R_kwadrat + ((Math.Exp(alfa0 + (alfa1 * dane(i))) - srednia_y) ^ 2)
        Next

        'wyswietlam wspolczynnik determinacji R^2
        Wykres2.Titles(1).Text = "R^2=" + (licznik_R_kwadrat / mianownik_R_kwadrat).ToString()
    End Sub

    ''' <summary>
    ''' Fits y = alfa0·x^alfa1 by a straight line through (ln x, ln y), so both x and y must be
    ''' positive.
    ''' </summary>
    Sub regresjapotegowa()
        'Linia regresji:
        Dim alfa1 As Double
        Dim alfa0 As Double
        Dim zmienna_pomocnicza_pierwsza As Double = 0 's1 
        Dim zmienna_pomocnicza_druga_licznik As Integer = dane.Count 's2 to licznik ile jest zmiennych
        Dim zmienna_pomocnicza_trzecia As Double = 0 's3
        Dim zmienna_pomocnicza_czwarta As Double = 0 's4
        Dim zmienna_pomocnicza_piata As Double = 0 's5
        'RMSE:
        Dim MSE As Double
        Dim zmienna_pomocnicza_do_RMSE As Double = 0
        Dim pierwiastek_z_MSE As Double
        'R^2:
        Dim srednia_y As Double = 0
        Dim licznik_R_kwadrat As Double = 0
        Dim mianownik_R_kwadrat As Double = 0


        '-- Liczę s2,s3,s4,s5 i nadaje ich wartosci do powyzszych zmieni pomocniczych--
        For i = 0 To dane.Count - 1
            zmienna_pomocnicza_pierwsza = zmienna_pomocnicza_pierwsza + Math.Log(dane(i)) * Math.Log(dane2(i))
            zmienna_pomocnicza_trzecia = zmienna_pomocnicza_trzecia + Math.Log(dane(i)) * Math.Log(dane(i))
            zmienna_pomocnicza_czwarta = zmienna_pomocnicza_czwarta + Math.Log(dane(i))
            zmienna_pomocnicza_piata = zmienna_pomocnicza_piata + Math.Log(dane2(i))
        Next

        alfa1 = (zmienna_pomocnicza_druga_licznik * zmienna_pomocnicza_pierwsza - zmienna_pomocnicza_czwarta * zmienna_pomocnicza_piata) / (zmienna_pomocnicza_druga_licznik * zmienna_pomocnicza_trzecia - zmienna_pomocnicza_czwarta ^ 2)
        ' Math.Exp turns the log-scale intercept back into the multiplier, so alfa0 is A in A·x^b.
        ' In the exponential fit alfa0 stays an exponent instead. Example: y = 2·x^3 gives
        ' intercept ln 2, so alfa0 = 2.
        alfa0 = Math.Exp((zmienna_pomocnicza_piata - alfa1 * zmienna_pomocnicza_czwarta) / zmienna_pomocnicza_druga_licznik)

        '----------------------------------------------------------------------------------
        Wykres2.ChartAreas(0).AxisY.LabelStyle.Format = "N2"
        'wyswietlam równianie funkcji z parametrami po przecinku
        Wykres2.Titles(0).Text = "f(x)=" + alfa0.ToString() + "*x^(" + alfa1.ToString + ")"
        Me.alfa1 = alfa1
        Me.alfa0 = alfa0
        rodzaj = 4

        'ustawiam parametry linii regresji aby wyswietlala sie jako linia z normałnym rozrzutem danych
        Wykres2.Series(1).Points.Clear() 'czyszczę serie aby pozniej wygodniej  ( bez martwienia o usunięci punktó) dodawaćdo  niej elementy 
        Wykres2.Series(1).IsVisibleInLegend = True 'sprawiam aby była widzoczna w legendzie
        Wykres2.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Spline 'ustawiam serie aby wyswietlala sie jako krzywa
        Wykres2.Series(1).Points.Clear() 'usuwam wszystkie punkty z serii aby zastapic je axist xy
        Wykres2.Series(1).Name = "Regresja potęgowa" 'ustawiam nazwę z legendzie
        Wykres2.Series(1).BorderWidth = 1 'ustawiam szerokosc linii na 1

        Dim pozycjaNaOsiXPoczatkowa As Double
        Dim pozycjaNaOsiXKoncowa As Double
        Dim krokWyswietlania As Double

        pozycjaNaOsiXPoczatkowa = Wykres2.ChartAreas(0).AxisX.Minimum ' poczatkowa pozycja na wykresie AxsiX
        pozycjaNaOsiXKoncowa = Wykres2.ChartAreas(0).AxisX.Maximum 'koncowa pozycja na wykresie AxsiX
        krokWyswietlania = (Wykres2.ChartAreas(0).AxisX.Maximum - Wykres2.ChartAreas(0).AxisX.Minimum) * 0.01 'Odstęp miedzy punktami (liczony jako procent z przedziału wykresu osi X)

        For i = pozycjaNaOsiXPoczatkowa To pozycjaNaOsiXKoncowa Step krokWyswietlania 'dodaje w pętli wszystkie równych sobie odstępujących pkt wykresu 
            If i <> 0 Then
                Wykres2.Series(1).Points.AddXY(i, alfa0 * i ^ alfa1) 'w miejscu "i" o pole deltaOdleglosc dodaje dodatkowy przypisany obliczonym parametrom punkt
            End If
        Next

        If Wykres2.ChartAreas(0).AxisX.Maximum <> 0 Then
            Wykres2.Series(1).Points.AddXY(Wykres2.ChartAreas(0).AxisX.Maximum, alfa0 * Wykres2.ChartAreas(0).AxisX.Maximum ^ alfa1)
        End If

        '*********************************************************************************************************************************************
        '*********************************************************************************************************************************************
        '***************************************************    RMSE MSE R^2      ********************************************************************
        '*********************************************************************************************************************************************
        '-- Liczę RMSE --
        For i = 0 To dane2.Count - 1
            ' Rows with x = 0 are left out of the squared-error sum, while n in the division below
            ' still counts them.
            If dane(i) <> 0 Then
                zmienna_pomocnicza_do_RMSE = zmienna_pomocnicza_do_RMSE + (dane2(i) - (alfa0 * dane(i) ^ alfa1)) ^ 2
            End If
        Next
        MSE = zmienna_pomocnicza_do_RMSE / zmienna_pomocnicza_druga_licznik
        pierwiastek_z_MSE = Math.Sqrt(MSE)
        Label8.Text = Math.Round(pierwiastek_z_MSE, 5).ToString()
        Label9.Text = Math.Round(MSE, 5).ToString()

        '-- Liczę R_kwadrat --
        For i = 0 To dane2.Count - 1
            srednia_y = srednia_y + dane2(i)
        Next
        srednia_y = srednia_y / zmienna_pomocnicza_druga_licznik ' srednia ilosc nie moze zachodzic w petli
        For i = 0 To dane2.Count - 1
            mianownik_R_kwadrat = mianownik_R_kwadrat + ((dane2(i) - srednia_y) ^ 2)
        Next
        For i = 0 To dane2.Count - 1
            licznik_R_kwadrat = licznik_R_kwadrat + ((alfa0 * dane(i) ^ alfa1 - srednia_y) ^ 2)
        Next

        'wyswietlam wspolczynnik determinacji R^2
        Wykres2.Titles(1).Text = "R^2=" + (licznik_R_kwadrat / mianownik_R_kwadrat).ToString()
    End Sub

    ''' <summary>
    ''' Fits y = alfa0 + alfa1/x using the linear formulas with 1/x in place of x. An x of 0 puts an
    ''' infinite 1/x into the sums.
    ''' </summary>
    Sub regresjahiperboliczna()
        'Linia regresji:
        Dim alfa1 As Double
        Dim alfa0 As Double
        Dim zmienna_pomocnicza_pierwsza As Double = 0 's1 
        Dim zmienna_pomocnicza_druga_licznik As Integer = dane.Count 's2 to licznik ile jest zmiennych
        Dim zmienna_pomocnicza_trzecia As Double = 0 's3
        Dim zmienna_pomocnicza_czwarta As Double = 0 's4
        Dim zmienna_pomocnicza_piata As Double = 0 's5
        'RMSE:
        Dim MSE As Double
        Dim zmienna_pomocnicza_do_RMSE As Double = 0
        Dim pierwiastek_z_MSE As Double
        'R^2:
        Dim srednia_y As Double = 0
        Dim licznik_R_kwadrat As Double = 0
        Dim mianownik_R_kwadrat As Double = 0


        '-- Liczę s2,s3,s4,s5 i nadaje ich wartosci do powyzszych zmieni pomocniczych--
        For i = 0 To dane.Count - 1
            zmienna_pomocnicza_pierwsza = zmienna_pomocnicza_pierwsza + 1 / dane(i) * dane2(i)
            zmienna_pomocnicza_trzecia = zmienna_pomocnicza_trzecia + (1 / dane(i)) * (1 / dane(i))
            zmienna_pomocnicza_czwarta = zmienna_pomocnicza_czwarta + (1 / dane(i))
            zmienna_pomocnicza_piata = zmienna_pomocnicza_piata + dane2(i)
        Next


        alfa1 = (zmienna_pomocnicza_druga_licznik * zmienna_pomocnicza_pierwsza - zmienna_pomocnicza_czwarta * zmienna_pomocnicza_piata) / (zmienna_pomocnicza_druga_licznik * zmienna_pomocnicza_trzecia - zmienna_pomocnicza_czwarta ^ 2)
        ' This mean form of the intercept equals the linear fit's alfa0 formula. Example: y = 1 +
        ' 2/x at x = 1 and 2 gives 1/x = 1 and 0.5 and y = 3 and 2, so alfa1 = 2 and alfa0 = (5 −
        ' 2·1.5)/2 = 1.
        alfa0 = (zmienna_pomocnicza_piata - alfa1 * zmienna_pomocnicza_czwarta) / zmienna_pomocnicza_druga_licznik

        '---------------------------------------------------------------------------------------

        'sprawdzam czy to dodatnia czy ujemna prosta wykresu wyświetlam informacje
        If alfa1 < 0 Then
            Wykres2.Titles(0).Text = "f(x)=" + alfa0.ToString() + alfa1.ToString() + "*(1/x)"
        Else
            Wykres2.Titles(0).Text = "f(x)=" + alfa0.ToString() + " + " + alfa1.ToString() + "*(1/x)"
        End If
        Me.alfa1 = alfa1
        Me.alfa0 = alfa0
        rodzaj = 5

        Wykres2.ChartAreas(0).AxisY.LabelStyle.Format = "N2"

        Wykres2.Series(1).Points.Clear() 'czyszczę serie aby pozniej wygodniej  ( bez martwienia o usunięci punktó) dodawaćdo  niej elementy 
        Wykres2.Series(1).IsVisibleInLegend = True 'sprawiam aby była widzoczna w legendzie
        Wykres2.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Spline 'ustawiam serie aby wyswietlala sie jako krzywa
        Wykres2.Series(1).Points.Clear() 'usuwam wszystkie punkty z serii aby zastapic je axist xy
        Wykres2.Series(1).Name = "Regresja hiperboliczna" 'ustawiam nazwę z legendzie
        Wykres2.Series(1).BorderWidth = 1 'ustawiam szerokosc linii na 1

        Dim pozycjaNaOsiXPoczatkowa As Double
        Dim pozycjaNaOsiXKoncowa As Double
        Dim krokWyswietlania As Double

        pozycjaNaOsiXPoczatkowa = Wykres2.ChartAreas(0).AxisX.Minimum ' poczatkowa pozycja na wykresie AxsiX
        pozycjaNaOsiXKoncowa = Wykres2.ChartAreas(0).AxisX.Maximum 'koncowa pozycja na wykresie AxsiX
        krokWyswietlania = (Wykres2.ChartAreas(0).AxisX.Maximum - Wykres2.ChartAreas(0).AxisX.Minimum) * 0.01 'Odstęp miedzy punktami (liczony jako procent z przedziału wykresu osi X)

        For i = pozycjaNaOsiXPoczatkowa To pozycjaNaOsiXKoncowa Step krokWyswietlania 'dodaje w pętli wszystkie równych sobie odstępujących pkt wykresu 
            If i <> 0 Then
                Wykres2.Series(1).Points.AddXY(i, alfa0 + alfa1 * (1 / i)) 'w miejscu "i" o pole deltaOdleglosc dodaje dodatkowy przypisany obliczonym parametrom punkt
            End If
        Next

        If Wykres2.ChartAreas(0).AxisX.Maximum <> 0 Then
            Wykres2.Series(1).Points.AddXY(Wykres2.ChartAreas(0).AxisX.Maximum, alfa0 + alfa1 * (1 / Wykres2.ChartAreas(0).AxisX.Maximum))
        End If

        '*********************************************************************************************************************************************
        '*********************************************************************************************************************************************
        '***************************************************    RMSE MSE R^2      ********************************************************************
        '*********************************************************************************************************************************************
        '-- Liczę RMSE --
        For i = 0 To dane2.Count - 1
            ' As in the power fit, rows with x = 0 are left out of the sum but still counted in n.
            If dane(i) <> 0 Then
                zmienna_pomocnicza_do_RMSE = zmienna_pomocnicza_do_RMSE + (dane2(i) - (alfa0 + alfa1 * (1 / dane(i)))) ^ 2
            End If
        Next
        MSE = zmienna_pomocnicza_do_RMSE / zmienna_pomocnicza_druga_licznik
        pierwiastek_z_MSE = Math.Sqrt(MSE)
        Label8.Text = Math.Round(pierwiastek_z_MSE, 5).ToString()
        Label9.Text = Math.Round(MSE, 5).ToString()


        '-- Liczę R_kwadrat --
        For i = 0 To dane2.Count - 1
            srednia_y = srednia_y + dane2(i)
        Next
        srednia_y = srednia_y / zmienna_pomocnicza_druga_licznik ' srednia ilosc nie moze zachodzic w petli
        For i = 0 To dane2.Count - 1
            mianownik_R_kwadrat = mianownik_R_kwadrat + ((dane2(i) - srednia_y) ^ 2)
        Next
        For i = 0 To dane2.Count - 1
            licznik_R_kwadrat = licznik_R_kwadrat + ((alfa0 + (alfa1 * (1 / dane(i))) - srednia_y) ^ 2)
        Next

        'wyswietlam wspolczynnik determinacji R^2
        Wykres2.Titles(1).Text = "R^2=" + (licznik_R_kwadrat / mianownik_R_kwadrat).ToString()
    End Sub

    ''' <summary>
    ''' Plain function mode. x becomes 1 to n, one number per value in the right grid. The left grid
    ''' is filled with those numbers and locked against editing, new rows, file loading, lag and
    ''' drops. Unchecking empties the left grid and unlocks it.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

        kontroler = False ' przy przenoszeniu danych wywylam funkcje "DataGridView2_RowsRemoved" i "DataGridView1_RowsRemoved" wiec zeby te funkcje nie zmodynkowaly mi danych
        'wiec uzywam lokalnie takiego kontrolera
        'jeśli kratka jest zaznaczona widze że użytkownik chce mieć zwykły wykres funkcji to robie tak, ze staram się z częsci rzeczy pozbyc możliwosći użycia ich
        If (CheckBox1.Checked = True) Then
            'Usuwam dane z lewej tabeli danych, nie pozwalam ichna onie wprowadzac
            DataGridView1.Rows.Clear()
            DataGridView1.Enabled = False
            Button1.Enabled = False
            dane.Clear()
            DataGridView1.AllowUserToAddRows = False
            Button3.Enabled = False
            NumericUpDown1.Value = 0
            przesuniecie = 0
            Wykres2.Titles(0).Text = ""
            Wykres2.Series(0).Points.Clear()
            Wykres2.Series(1).Points.Clear()
            'dodaje dane w 1 tabeli, generowane sa one jako na danych z tabeli 2
            dane2.Clear()
            ' An empty right grid leaves both lists empty.
            If DataGridView2.Rows.Count() - 2 >= 0 Then
                For nr = 0 To DataGridView2.Rows.Count - 2
                    DataGridView1.Rows.Add()
                    DataGridView1.Rows(nr).Cells(0).Value = nr + 1
                    dane.Add(nr + 1)
                    Try
                        dane2.Add(CDbl(DataGridView2.Rows(nr).Cells(0).Value))
                    Catch ex As Exception
                        MsgBox("jedno lub więcej danych w tabeli nie jest liczbą, sprawdź swoje dane.")
                        Exit For
                    End Try
                Next
            End If
            Label3.Text = dane.Count
            Label8.Text = "0"
            Label9.Text = "0"
            DataGridView1.AllowDrop = False

            Label4.Text = dane2.Count
        Else


            'Zmieniam widocznosć tabel z danymi i Porzywracam zawartosc komórek do tego co było przed wywołaniem widcoznosci (w dane sam wrzucę)
            dane.Clear()

            DataGridView1.Rows.Clear()
            DataGridView1.Enabled = True
            Button1.Enabled = True
            Button3.Enabled = True
            DataGridView1.AllowUserToAddRows = True

            Wykres2.Titles(0).Text = ""

            Wykres2.Series(0).Points.Clear()
            Wykres2.Series(1).Points.Clear()

            Label8.Text = "0"
            Label9.Text = "0"
            DataGridView1.AllowDrop = True
            Label3.Text = dane.Count
            Label4.Text = dane2.Count
        End If
        kontroler = True
    End Sub

    Sub regresjawielomianowa()
        Dim stopien As Integer = InputBox("Podaj wartość wielomianu")
        Dim alfa0 As Double
        Dim alfa1 As Double
        Dim zmienna_pomocnicza_pierwsza As Double = 0 's1 
        Dim zmienna_pomocnicza_druga_licznik As Integer = dane.Count 's2 to licznik ile jest zmiennych
        Dim zmienna_pomocnicza_trzecia As Double = 0 's3
        Dim zmienna_pomocnicza_czwarta As Double = 0 's4
        Dim zmienna_pomocnicza_piata As Double = 0 's5

        For i = 0 To dane.Count - 1
            zmienna_pomocnicza_pierwsza = zmienna_pomocnicza_pierwsza + Math.Sin(dane(i)) * dane2(i)
            zmienna_pomocnicza_trzecia = zmienna_pomocnicza_trzecia + Math.Sin(dane(i)) * Math.Sin(dane(i))
            zmienna_pomocnicza_czwarta = zmienna_pomocnicza_czwarta + Math.Sin(dane(i))
            zmienna_pomocnicza_piata = zmienna_pomocnicza_piata + dane2(i)
        Next

        alfa0 = (zmienna_pomocnicza_druga_licznik * zmienna_pomocnicza_pierwsza + zmienna_pomocnicza_piata * zmienna_pomocnicza_czwarta) / (zmienna_pomocnicza_druga_licznik * zmienna_pomocnicza_trzecia - zmienna_pomocnicza_czwarta ^ 2)
        alfa1 = (alfa0 * zmienna_pomocnicza_czwarta - zmienna_pomocnicza_piata) / zmienna_pomocnicza_druga_licznik

        If alfa1 < 0 Then
            Wykres2.Titles(0).Text = "f(x)=" + alfa0.ToString() + alfa1.ToString() + "*(1/x)"
        Else
            Wykres2.Titles(0).Text = "f(x)=" + alfa0.ToString() + " + " + alfa1.ToString() + "*(1/x)"
        End If

        Wykres2.ChartAreas(0).AxisY.LabelStyle.Format = "N2"

        Wykres2.Series(1).Points.Clear()
        Wykres2.Series(1).IsVisibleInLegend = True
        Wykres2.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Spline
        Wykres2.Series(1).Points.Clear()
        Wykres2.Series(1).Name = "Regresja potęgowa"
        Wykres2.Series(1).BorderWidth = 1

        Dim pozycjaNaOsiXPoczatkowa As Double
        Dim pozycjaNaOsiXKoncowa As Double
        Dim krokWyswietlania As Double

        pozycjaNaOsiXPoczatkowa = Wykres2.ChartAreas(0).AxisX.Minimum
        pozycjaNaOsiXKoncowa = Wykres2.ChartAreas(0).AxisX.Maximum
        krokWyswietlania = (Wykres2.ChartAreas(0).AxisX.Maximum - Wykres2.ChartAreas(0).AxisX.Minimum) * 0.01

        For i = pozycjaNaOsiXPoczatkowa To pozycjaNaOsiXKoncowa Step krokWyswietlania
        Next
    End Sub

    ''' <summary>
    ''' Ctrl+V replaces the left column with text from the clipboard. Only a bare Ctrl counts: with
    ''' Shift or Alt also held, ModifierKeys no longer equals Keys.Control.
    ''' </summary>
    Private Sub DataGridView1_KeyUp_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyUp
        'jesli wcisnięta jest krtl sprawdz co dla niej
        If Control.ModifierKeys = Keys.Control Then
            'jesli jest to litera X , C, V to to sprawdz co z nią
            Select Case e.KeyCode
                Case Keys.X

                Case Keys.C

                Case Keys.V
                    If Clipboard.ContainsText() Then

                        Dim strdane As String
                        Dim separator As String
                        Dim linie As String()
                        strdane = Clipboard.GetText()

                        separator = InputBox("Wprowadź znak separatora. (pozostawienie pustego pola oznacza użycie tabulatora)")

                        ' An empty answer splits on Environment.NewLine, giving one value per
                        ' line. Any other text is used as the separator string.
                        If separator = "" Then
                            linie = strdane.Split(New String() {Environment.NewLine}, StringSplitOptions.None)
                        Else
                            linie = strdane.Split(New String() {separator}, StringSplitOptions.None)
                        End If
                        ' Rows.Clear raises RowsRemoved, which may rebuild dane from the grid.
                        ' dane is cleared afterwards so that only the pasted values remain.
                        DataGridView1.Rows.Clear()
                        dane.Clear()
                        ' Empty pieces, such as the one after a trailing separator, are skipped.
                        For i = 0 To linie.Length - 1
                            If linie(i) <> "" Then
                                DataGridView1.Rows.Add()
                                DataGridView1.Rows(DataGridView1.Rows.Count - 2).Cells(0).Value = linie(i)
                                Try
                                    dane.Add(linie(i))
                                Catch ex As Exception
                                    MsgBox("jedno lub więcej danych w tabeli nie jest liczbą, sprawdź swoje dane.")
                                    Exit For
                                End Try
                            End If
                        Next
                        Label3.Text = dane.Count

                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same as DataGridView1_KeyUp_1, for the right column and dane2.
    ''' </summary>
    Private Sub DataGridView2_KeyUp_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView2.KeyUp
        'jesli wcisnięta jest ktrl sprawdz co dla niej
        If Control.ModifierKeys = Keys.Control Then
            'jesli jest to litera X , C, V to to sprawdz co z nią
            Select Case e.KeyCode
                Case Keys.X

                Case Keys.C

                Case Keys.V

                    If Clipboard.ContainsText() Then
                        Dim strdane As String
                        Dim separator As String
                        Dim linie As String()
                        strdane = Clipboard.GetText()

                        separator = InputBox("Wprowadź znak separatora. (pozostawienie pustego pola oznacza użycie tabulatora)")

                        If separator = "" Then
                            linie = strdane.Split(New String() {Environment.NewLine}, StringSplitOptions.None)
                        Else
                            linie = strdane.Split(New String() {separator}, StringSplitOptions.None)
                        End If

                        DataGridView2.Rows.Clear()
                        dane2.Clear()
                        For i = 0 To linie.Length - 1
                            If linie(i) <> "" Then
                                DataGridView2.Rows.Add()
                                DataGridView2.Rows(DataGridView2.Rows.Count - 2).Cells(0).Value = linie(i)
                                Try
                                    dane2.Add(linie(i))
                                Catch ex As Exception
                                    MsgBox("jedno lub więcej danych w tabeli nie jest liczbą, sprawdź swoje dane.")
                                    Exit For
                                End Try
                            End If
                        Next
                        Label4.Text = dane2.Count
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' A drop replaces the left column with the text of the first dropped file, or with dropped
    ''' text, split as for pasting. The differencing level returns to 0 because the new values are
    ''' not derived from the stored copy.
    ''' </summary>
    Private Sub DataGridView1_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragDrop


        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            PoziomZroznicowania1 = 0
            Button6.Text = "Różnicuj (" + PoziomZroznicowania1.ToString() + ")"
            Dim strdane As String
            Dim separator As String
            Dim linie As String()
            ' Only the first file is read when several are dropped.
            Dim Files() As String = e.Data.GetData(DataFormats.FileDrop)
            Try
                strdane = My.Computer.FileSystem.ReadAllText(Files(0))
            Catch ex As Exception
                MsgBox("Nie można odczytać wybranego pliku.")
                Exit Sub
            End Try

            separator = InputBox("Wprowadź znak separatora. (pozostawienie pustego pola oznacza użycie tabulatora)")

            If separator = "" Then
                linie = strdane.Split(New String() {Environment.NewLine}, StringSplitOptions.None)
            Else
                linie = strdane.Split(New String() {separator}, StringSplitOptions.None)
            End If

            DataGridView1.Rows.Clear()
            dane.Clear()
            For i = 0 To linie.Length - 1
                If linie(i) <> "" Then
                    DataGridView1.Rows.Add()
                    DataGridView1.Rows(DataGridView1.Rows.Count - 2).Cells(0).Value = linie(i)
                    Try
                        dane.Add(linie(i))
                    Catch ex As Exception
                        MsgBox("jedno lub więcej danych w tabeli nie jest liczbą, sprawdź swoje dane.")
                        Exit For
                    End Try
                End If
            Next
            Label3.Text = dane.Count
        Else
            PoziomZroznicowania1 = 0
            Button6.Text = "Różnicuj (" + PoziomZroznicowania1.ToString() + ")"
            Dim strdane As String
            Dim separator As String
            Dim linie As String()
            ' This branch is reached for anything that is not a file drop, and DragEnter lets
            ' through only text and files.
            strdane = e.Data.GetData("Text").ToString()

            separator = InputBox("Wprowadź znak separatora. (pozostawienie pustego pola oznacza użycie tabulatora)")

            If separator = "" Then
                linie = strdane.Split(New String() {Environment.NewLine}, StringSplitOptions.None)
            Else
                linie = strdane.Split(New String() {separator}, StringSplitOptions.None)
            End If

            DataGridView1.Rows.Clear()
            dane.Clear()
            For i = 0 To linie.Length - 1
                If linie(i) <> "" Then
                    DataGridView1.Rows.Add()
                    DataGridView1.Rows(DataGridView1.Rows.Count - 2).Cells(0).Value = linie(i)
                    Try
                        dane.Add(linie(i))
                    Catch ex As Exception
                        MsgBox("jedno lub więcej danych w tabeli nie jest liczbą, sprawdź swoje dane.")
                        Exit For
                    End Try
                End If
            Next
            Label3.Text = dane.Count
        End If

    End Sub

    ''' <summary>
    ''' Text is offered as Copy and files as All. Any other format gets None, so the drop handlers
    ''' never see it.
    ''' </summary>
    Private Sub DataGridView1_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragEnter
        If e.Data.GetDataPresent("Text") Then
            'Display the drop effect
            e.Effect = DragDropEffects.Copy
        ElseIf e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Same as DataGridView1_DragDrop, for the right column, dane2 and Button7.
    ''' </summary>
    Private Sub DataGridView2_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView2.DragDrop
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            PoziomZroznicowania2 = 0
            Button7.Text = "Różnicuj (" + PoziomZroznicowania2.ToString() + ")"
            Dim strdane As String
            Dim separator As String
            Dim linie As String()
            Dim Files() As String = e.Data.GetData(DataFormats.FileDrop)
            Try
                strdane = My.Computer.FileSystem.ReadAllText(Files(0))
            Catch ex As Exception
                MsgBox("Nie można odczytać wybranego pliku.")
                Exit Sub
            End Try

            separator = InputBox("Wprowadź znak separatora. (pozostawienie pustego pola oznacza użycie tabulatora)")

            If separator = "" Then
                linie = strdane.Split(New String() {Environment.NewLine}, StringSplitOptions.None)
            Else
                linie = strdane.Split(New String() {separator}, StringSplitOptions.None)
            End If
            DataGridView2.Rows.Clear()
            dane2.Clear()
            For i = 0 To linie.Length - 1
                If linie(i) <> "" Then
                    DataGridView2.Rows.Add()
                    DataGridView2.Rows(DataGridView2.Rows.Count - 2).Cells(0).Value = linie(i)
                    Try
                        dane2.Add(linie(i))
                    Catch ex As Exception
                        MsgBox("jedno lub więcej danych w tabeli nie jest liczbą, sprawdź swoje dane.")
                        Exit For
                    End Try
                End If
            Next
            Label4.Text = dane2.Count
        Else
            PoziomZroznicowania2 = 0
            Button7.Text = "Różnicuj (" + PoziomZroznicowania2.ToString() + ")"
            Dim strdane As String
            Dim separator As String
            Dim linie As String()
            strdane = e.Data.GetData("Text").ToString()

            separator = InputBox("Wprowadź znak separatora. (pozostawienie pustego pola oznacza użycie tabulatora)")

            If separator = "" Then
                linie = strdane.Split(New String() {Environment.NewLine}, StringSplitOptions.None)
            Else
                linie = strdane.Split(New String() {separator}, StringSplitOptions.None)
            End If

            DataGridView2.Rows.Clear()
            dane2.Clear()
            For i = 0 To linie.Length - 1
                If linie(i) <> "" Then
                    DataGridView2.Rows.Add()
                    DataGridView2.Rows(DataGridView2.Rows.Count - 2).Cells(0).Value = linie(i)
                    Try
                        dane2.Add(linie(i))
                    Catch ex As Exception
                        MsgBox("jedno lub więcej danych w tabeli nie jest liczbą, sprawdź swoje dane.")
                        Exit For
                    End Try
                End If
            Next
            Label4.Text = dane2.Count
        End If
    End Sub

    Private Sub DataGridView2_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView2.DragEnter
        If e.Data.GetDataPresent("Text") Then
            'Display the drop effect
            e.Effect = DragDropEffects.Copy
        ElseIf e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Paste and clear menu for the left grid. It is offered only outside plain function mode,
    ''' where that grid is generated from the right one.
    ''' </summary>
    Private Sub Datagridview1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView1.MouseUp
        If CheckBox1.Checked = False Then

            If e.Button <> Windows.Forms.MouseButtons.Right Then
                Exit Sub
            End If

            Dim objTSS As New ContextMenuStrip()
            Dim objT1 As ToolStripItem = objTSS.Items.Add("Wklej")
            objT1.Tag = 1
            AddHandler objT1.Click, AddressOf menuChoice2

            Dim objT2 As ToolStripItem = objTSS.Items.Add("Wyczyść")
            objT2.Tag = 2
            AddHandler objT2.Click, AddressOf menuChoice2

            objTSS.Show(DataGridView1, e.Location)
        End If
    End Sub

    ''' <summary>
    ''' Tag 1 pastes clipboard text as DataGridView1_KeyUp_1 does, and Tag 2 empties the left
    ''' column.
    ''' </summary>
    Private Sub menuChoice2(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim menuSelection As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Select Case menuSelection.Tag
            Case 1

                Dim strdane As String
                Dim separator As String
                Dim linie As String()
                strdane = Clipboard.GetText()

                separator = InputBox("Wprowadź znak separatora. (pozostawienie pustego pola oznacza użycie tabulatora)")

                If separator = "" Then
                    linie = strdane.Split(New String() {Environment.NewLine}, StringSplitOptions.None)
                Else
                    linie = strdane.Split(New String() {separator}, StringSplitOptions.None)
                End If

                DataGridView1.Rows.Clear()
                dane.Clear()
                For i = 0 To linie.Length - 1
                    If linie(i) <> "" Then
                        DataGridView1.Rows.Add()
                        DataGridView1.Rows(DataGridView1.Rows.Count - 2).Cells(0).Value = linie(i)
                        Try
                            dane.Add(linie(i))
                        Catch ex As Exception
                            MsgBox("jedno lub więcej danych w tabeli nie jest liczbą, sprawdź swoje dane.")
                            Exit For
                        End Try
                    End If
                Next
                Label3.Text = dane.Count
            Case 2

                DataGridView1.Rows.Clear()
                dane.Clear()
                Label3.Text = dane.Count
        End Select

    End Sub

    Private Sub Datagridview2_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridView2.MouseUp
        If e.Button <> Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If

        Dim objTSS As New ContextMenuStrip()
        Dim objT1 As ToolStripItem = objTSS.Items.Add("Wklej")
        objT1.Tag = 1
        AddHandler objT1.Click, AddressOf menuChoice3

        Dim objT2 As ToolStripItem = objTSS.Items.Add("Wyczyść")
        objT2.Tag = 2
        AddHandler objT2.Click, AddressOf menuChoice3

        objTSS.Show(DataGridView2, e.Location)
    End Sub

    ''' <summary>
    ''' Same as menuChoice2, for the right grid and dane2.
    ''' </summary>
    Private Sub menuChoice3(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim menuSelection As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Select Case menuSelection.Tag
            Case 1

                Dim strdane As String
                Dim separator As String
                Dim linie As String()
                strdane = Clipboard.GetText()

                separator = InputBox("Wprowadź znak separatora. (pozostawienie pustego pola oznacza użycie tabulatora)")

                If separator = "" Then
                    linie = strdane.Split(New String() {Environment.NewLine}, StringSplitOptions.None)
                Else
                    linie = strdane.Split(New String() {separator}, StringSplitOptions.None)
                End If

                DataGridView2.Rows.Clear()
                dane2.Clear()
                For i = 0 To linie.Length - 1
                    If linie(i) <> "" Then
                        DataGridView2.Rows.Add()
                        DataGridView2.Rows(DataGridView2.Rows.Count - 2).Cells(0).Value = linie(i)
                        Try
                            dane2.Add(linie(i))
                        Catch ex As Exception
                            MsgBox("jedno lub więcej danych w tabeli nie jest liczbą, sprawdź swoje dane.")
                            Exit For
                        End Try
                    End If
                Next
                Label4.Text = dane2.Count
            Case 2

                DataGridView2.Rows.Clear()
                dane2.Clear()

                Label4.Text = dane2.Count
        End Select

    End Sub

    ''' <summary>
    ''' Replaces the left column with its first differences, one value shorter each time. Example:
    ''' 1,4,9,16 gives 3,5,7, and a second press gives 2,2. It runs only with at least three data
    ''' rows, since Rows.Count also counts the placeholder.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If DataGridView1.Rows.Count() - 2 > 1 Then 'nie mogę różnicowac dla za małej ilości danych
            'tworzę tablice, która bede przetrzymywać dane ktore bede modyfikował
            Dim danePomocnicza As List(Of Double)
            ' The copy is taken only at level 0, so Button9 returns to the undifferenced series
            ' after any number of steps.
            If PoziomZroznicowania1 = 0 Then 'przy pierwszym zróżnicowaniu utwórz kopie zmiennych które pozniej będziesz przywracał przyciskiem powrot
                danePrzedRozniocowaniem.Clear()
                For i = 0 To DataGridView1.Rows.Count() - 2
                    Try
                        danePrzedRozniocowaniem.Add(DataGridView1.Rows(i).Cells(0).Value)
                    Catch ex As Exception
                        MsgBox("jedno lub więcej danych w tabeli nie jest liczbą, sprawdź swoje dane.")
                        Exit Sub
                    End Try
                Next
            End If

            'tworzę tablice, która bede przetrzymywać dane ktore bede modyfikował
            danePomocnicza = New List(Of Double)

            'Wprowadzam dane do tablicy pomocniczej, tak aby róznicowac tablice
            'Dane są pobierane z datagridView
            For i = 0 To DataGridView1.Rows.Count() - 2
                ' Cells hold strings after a paste or drop, and adding them to a List(Of Double)
                ' converts them.
                Try
                    danePomocnicza.Add(DataGridView1.Rows(i).Cells(0).Value)
                Catch ex As Exception
                    MsgBox("jedno lub więcej danych w tabeli nie jest liczbą, sprawdź swoje dane.")
                    Exit Sub
                End Try
            Next
            PoziomZroznicowania1 += 1
            Button6.Text = "Różnicuj (" + PoziomZroznicowania1.ToString() + ")"
            'róznicuje Dane
            'usuwam wiersze aby powstał wiersz
            kontroler = False

            ' kontroler was set False just above, so RowsRemoved and RowsAdded leave dane alone
            ' while the grid is rebuilt.
            If DataGridView1.Rows.Count() > 2 Then
                DataGridView1.Rows.Clear()
            End If
            dane.Clear()
            For i = 1 To danePomocnicza.Count() - 1
                DataGridView1.Rows.Add()
                dane.Add(danePomocnicza(i) - danePomocnicza(i - 1))
                ' New rows are inserted before the placeholder, so Rows.Count - 2 is the row just
                ' added.
                DataGridView1.Rows(DataGridView1.Rows.Count() - 2).Cells(0).Value = danePomocnicza(i) - danePomocnicza(i - 1)
            Next
            Label3.Text = dane.Count
            ' Set back so that user edits update dane again.
            kontroler = True
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds dane from the left grid after rows are added or typed, skipping blank cells.
    ''' </summary>
    Private Sub DataGridView1_RowsAdded(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.RowsAdded, DataGridView1.UserAddedRow
        'Gdy zostaną dodane pola do tabeli to program uaktualnia dane przekazywane do programu
        If kontroler = True Then
            dane.Clear()
            If DataGridView1.Rows.Count - 2 >= 0 Then
                For nr = 0 To DataGridView1.Rows.Count - 2
                    Try
                        ' Convert.ToString gives "" for Nothing, so a cell never filled in is
                        ' skipped like an empty one, and a number left by Różnicuj, Cofnij or
                        ' Przenieś is compared as text.
                        If Not Convert.ToString(DataGridView1.Rows(nr).Cells(0).Value) = "" Then

                            dane.Add(Convert.ToDouble(DataGridView1.Rows(nr).Cells(0).Value))
                        End If

                    Catch ex As Exception
                        MsgBox("jedno lub więcej danych w tabeli nie jest liczbą, sprawdź swoje dane.")
                        Exit Sub
                    End Try
                Next
            End If
            Label3.Text = dane.Count
            If DataGridView1.Rows.Count > 2 Then
                Button6.Enabled = True
            Else
                Button6.Enabled = False
            End If

        End If
    End Sub

    ''' <summary>
    ''' Restores the left column from the copy taken at the first differencing step. Nothing is
    ''' restored at level 0, because the copy may belong to data a drop has since replaced.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

        kontroler = False
        If PoziomZroznicowania1 <> 0 Then 'nie musze przywracac ,chciałbym sa takie same
            PoziomZroznicowania1 = 0
            Button6.Text = "Różnicuj (" + PoziomZroznicowania1.ToString() + ")"
            DataGridView1.Rows.Clear()
            dane.Clear()
            For i = 0 To danePrzedRozniocowaniem.Count - 1
                DataGridView1.Rows.Add()
                dane.Add(danePrzedRozniocowaniem(i))
                DataGridView1.Rows(DataGridView1.Rows.Count - 2).Cells(0).Value = danePrzedRozniocowaniem(i)
            Next
            Label3.Text = dane.Count
        End If
        kontroler = True
    End Sub

    ''' <summary>
    ''' Same as Button6_Click, applied to the right column, dane2 and Button10.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If DataGridView2.Rows.Count() - 2 > 1 Then 'nie mogę różnicowac dla za małej ilości danych
            'tworzę tablice, która bede przetrzymywać dane ktore bede modyfikował
            Dim danePomocnicza As List(Of Double)
            If PoziomZroznicowania2 = 0 Then 'przy pierwszym zróżnicowaniu utwórz kopie zmiennych które pozniej będziesz przywracał przyciskiem powrot
                danePrzedRozniocowaniem2.Clear()
                For i = 0 To DataGridView2.Rows.Count() - 2
                    Try
                        danePrzedRozniocowaniem2.Add(DataGridView2.Rows(i).Cells(0).Value)
                    Catch ex As Exception
                        MsgBox("jedno lub więcej danych w tabeli nie jest liczbą, sprawdź swoje dane.")
                        Exit Sub
                    End Try
                Next
            End If

            'tworzę tablice, która bede przetrzymywać dane ktore bede modyfikował
            danePomocnicza = New List(Of Double)

            'Wprowadzam dane do tablicy pomocniczej, tak aby róznicowac tablice
            'Dane są pobierane z datagridView
            For i = 0 To DataGridView2.Rows.Count() - 2
                Try
                    danePomocnicza.Add(DataGridView2.Rows(i).Cells(0).Value)
                Catch ex As Exception
                    MsgBox("jedno lub więcej danych w tabeli nie jest liczbą, sprawdź swoje dane.")
                    Exit Sub
                End Try
            Next
            PoziomZroznicowania2 += 1
            Button7.Text = "Różnicuj (" + PoziomZroznicowania2.ToString() + ")"
            'róznicuje Dane
            'usuwam wiersze aby powstał wiersz
            kontroler = False
            If DataGridView2.Rows.Count() > 2 Then
                DataGridView2.Rows.Clear()
            End If
            dane2.Clear()
            For i = 1 To danePomocnicza.Count() - 1
                DataGridView2.Rows.Add()
                dane2.Add(danePomocnicza(i) - danePomocnicza(i - 1))
                DataGridView2.Rows(DataGridView2.Rows.Count() - 2).Cells(0).Value = danePomocnicza(i) - danePomocnicza(i - 1)
            Next
            Label4.Text = dane2.Count
            kontroler = True
        End If
    End Sub

    ''' <summary>
    ''' Opens Form2 and hands it the RMSE and MSE label texts of the current fit. This button is
    ''' enabled only after a fit.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Form2.Show()
        Form2.Label5.Text = Label8.Text
        Form2.Label6.Text = Label9.Text
    End Sub

    Private Sub DataGridView2_RowsAdded(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView2.RowsAdded, DataGridView2.UserAddedRow
        'Gdy zostaną dodane pola do tabeli to program uaktualnia dane przekazywane do programu
        If kontroler = True Then
            dane2.Clear()
            ' This loop also visits the placeholder row (Rows.Count - 1). Its empty cell is
            ' skipped by the check below.
            If DataGridView2.Rows.Count - 1 >= 0 Then
                For nr = 0 To DataGridView2.Rows.Count - 1
                    Try
                        If Not Convert.ToString(DataGridView2.Rows(nr).Cells(0).Value) = "" Then
                            dane2.Add(Convert.ToDouble(DataGridView2.Rows(nr).Cells(0).Value))
                        End If
                    Catch ex As Exception
                        MsgBox("jedno lub więcej danych w tabeli nie jest liczbą, sprawdź swoje dane.")
                        Exit Sub
                    End Try
                Next
            End If
            Label4.Text = dane2.Count
            If DataGridView2.Rows.Count > 2 Then
                Button7.Enabled = True
            Else
                Button7.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as Button9_Click, applied to the right column and dane2.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click

        kontroler = False
        If PoziomZroznicowania2 <> 0 Then 'nie musze przywracac ,chciałbym sa takie same
            PoziomZroznicowania2 = 0
            Button7.Text = "Różnicuj (" + PoziomZroznicowania2.ToString() + ")"
            DataGridView2.Rows.Clear()
            dane2.Clear()
            For i = 0 To danePrzedRozniocowaniem2.Count - 1
                DataGridView2.Rows.Add()
                dane2.Add(danePrzedRozniocowaniem2(i))
                DataGridView2.Rows(DataGridView2.Rows.Count - 2).Cells(0).Value = danePrzedRozniocowaniem2(i)
            Next
            Label4.Text = dane2.Count
        End If
        kontroler = True
    End Sub
End Class
