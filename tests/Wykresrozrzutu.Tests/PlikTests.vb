Imports System.IO

Public Class PlikTests
    Sub New()
        ' Mono's open dialog refuses a typed file name while it remembers a desktop folder that is missing
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
    End Sub

    <Fact>
    Sub WczytajDaneWypelniaObieTabele()
        Dim plik = Path.GetTempFileName()
        ' Lines end in CRLF or LF, one line is blank and one is padded with spaces; the expected
        ' column 1.5, 2, 3 drops the blank line and trims the spaces.
        File.WriteAllText(plik, "1.5" & vbCrLf & "2" & vbLf & vbLf & " 3 " & vbLf)
        Ui.Run(Sub(f)
                   ' The file path is the answer typed into the open dialog; the same file then
                   ' loads into the right table through Button2.
                   Assert.Empty(Ui.Dialogi(Sub() f.Button1.PerformClick(), plik))
                   Assert.Equal({"1.5", "2", "3"}, Ui.Kolumna(f.DataGridView1))
                   Assert.Equal("3", f.Label3.Text)
                   Assert.True(f.Button6.Enabled)
                   Assert.Empty(Ui.Dialogi(Sub() f.Button2.PerformClick(), plik))
                   Assert.Equal({"1.5", "2", "3"}, Ui.Kolumna(f.DataGridView2))
                   Assert.Equal("3", f.Label4.Text)
                   Assert.True(f.Button7.Enabled)
               End Sub)
    End Sub

    <Fact>
    Sub SlowoWPlikuPokazujeKomunikatIKonczyWczytywanie()
        Dim plik = Path.GetTempFileName()
        File.WriteAllText(plik, "1" & vbLf & "abc" & vbLf & "3" & vbLf)
        Ui.Run(Sub(f)
                   ' Loading stops at the word: only the 1 read before it stays, and 3 is never
                   ' added.
                   Assert.Equal({"jedno lub więcej danych w tabeli nie jest liczbą, sprawdź swoje dane."}, Ui.Dialogi(Sub() f.Button1.PerformClick(), plik))
                   Assert.Equal({"1"}, Ui.Kolumna(f.DataGridView1))
                   Assert.Equal("1", f.Label3.Text)
               End Sub)
    End Sub
End Class
