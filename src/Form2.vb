''' <summary>
''' Forecast from the last curve fitted on Form1: Button8 there opens this form and hands it the
''' RMSE and MSE texts, and Button1 evaluates the curve of kind Form1.rodzaj at the x typed in.
''' </summary>
Public Class Form2

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim x As Double
        Dim prognoza As Double
        Try
            x = Convert.ToDouble(TextBox1.Text)
        Catch ex As Exception
            MsgBox("Wartość x musi być liczbą.")
            Exit Sub
        End Try

        'liczę wartość dopasowanej krzywej w punkcie x, tym samym wzorem, którym ją rysowano
        Select Case Form1.rodzaj
            Case 1
                prognoza = Form1.alfa0 + Form1.alfa1 * x
            Case 2
                prognoza = Form1.alfa0 + Form1.alfa1 * Math.Log(x)
            Case 3
                prognoza = Math.Exp(Form1.alfa0 + Form1.alfa1 * x)
            Case 4
                prognoza = Form1.alfa0 * x ^ Form1.alfa1
            Case 5
                prognoza = Form1.alfa0 + Form1.alfa1 * (1 / x)
        End Select
        Label7.Text = prognoza.ToString()
    End Sub
End Class
