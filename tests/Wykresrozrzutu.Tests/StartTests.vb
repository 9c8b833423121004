''' <summary>
''' Checks that Form1 opens visible, titled with its name and version, and with a 16-pixel-wide
''' icon.
''' </summary>
Public Class StartTests
    <Fact>
    Sub GlowneOknoMaTytulIIkone()
        Ui.Run(Sub(f)
                   Assert.True(f.Visible)
                   Assert.Equal("Wykres Rozrzutu wersja 1.2", f.Text)
                   Assert.Equal(16, f.Icon.Width)
               End Sub)
    End Sub
End Class
