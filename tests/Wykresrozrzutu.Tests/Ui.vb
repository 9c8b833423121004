Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs each test's form code on one thread with a message loop, as the program runs its forms,
''' and answers the modal dialogs that the code opens.
''' </summary>
Module Ui
    Private ReadOnly gotowy As New ManualResetEvent(False)
    Private petla As Control

    ''' <summary>Runs akcja on the forms' thread with Form1 as the program obtains it, and closes the forms it opened.</summary>
    Sub Run(ByVal akcja As Action(Of Wykres_rozrzutu.Form1))
        SyncLock gotowy
            If petla Is Nothing Then
                Dim watek As New Thread(Sub()
                                            petla = New Control()
                                            petla.CreateControl()
                                            gotowy.Set()
                                            Application.Run()
                                        End Sub)
                watek.SetApartmentState(ApartmentState.STA)
                watek.IsBackground = True
                watek.Start()
                gotowy.WaitOne()
            End If
        End SyncLock
        Dim blad As Exception = Nothing
        petla.Invoke(New MethodInvoker(Sub()
                                           ' A dialog that no answer closes ends the test instead of hanging it.
                                           Dim widziane As New List(Of Form)
                                           Dim straz As New Windows.Forms.Timer With {.Interval = 2000}
                                           AddHandler straz.Tick, Sub()
                                                                      For Each d In Application.OpenForms.Cast(Of Form)().Where(Function(o) o.Modal).ToList()
                                                                          If widziane.Contains(d) Then
                                                                              blad = New Exception("Nieoczekiwane okno: " & d.Text)
                                                                              d.Close()
                                                                          End If
                                                                          widziane.Add(d)
                                                                      Next
                                                                  End Sub
                                           straz.Start()
                                           Try
                                               Dim f = Wykres_rozrzutu.My.MyProject.Forms.Form1
                                               f.Show()
                                               akcja(f)
                                           Catch ex As Exception
                                               If blad Is Nothing Then blad = ex
                                           Finally
                                               straz.Dispose()
                                               For Each otwarty In Application.OpenForms.Cast(Of Form)().ToList()
                                                   otwarty.Close()
                                               Next
                                           End Try
                                       End Sub))
        If blad IsNot Nothing Then ExceptionDispatchInfo.Capture(blad).Throw()
    End Sub

    ''' <summary>
    ''' Runs akcja and answers each modal dialog it opens: a message box is closed and its text kept,
    ''' any other dialog gets the next answer in its text field and is accepted (closed once none is left).
    ''' Returns the messages, which Mono's message box keeps in its field msgbox_text.
    ''' </summary>
    Function Dialogi(ByVal akcja As Action, ParamArray odpowiedzi() As String) As List(Of String)
        Dim komunikaty As New List(Of String)
        Dim kolejne As New Queue(Of String)(odpowiedzi)
        Using zegar As New Windows.Forms.Timer With {.Interval = 20}
            AddHandler zegar.Tick, Sub()
                                       For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(o) o.Modal).ToList()
                                           Dim tekst = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                                           If tekst IsNot Nothing Then
                                               komunikaty.Add(tekst.GetValue(f))
                                               f.Close()
                                           ElseIf kolejne.Count > 0 Then
                                               Wszystkie(f).Last(Function(c) c.GetType() Is GetType(TextBox) OrElse c.GetType() Is GetType(ComboBox)).Text = kolejne.Dequeue()
                                               f.AcceptButton.PerformClick()
                                           Else
                                               f.Close()
                                           End If
                                       Next
                                   End Sub
            zegar.Start()
            akcja()
        End Using
        Return komunikaty
    End Function

    Private Function Wszystkie(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(d) {d}.Concat(Wszystkie(d)))
    End Function

    ''' <summary>Raises a control's event through its protected On... method, as Windows Forms does.</summary>
    Sub Zdarzenie(ByVal kontrolka As Control, ByVal metoda As String, ByVal argumenty As EventArgs)
        GetType(Control).GetMethod(metoda, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(kontrolka, {argumenty})
    End Sub

    ''' <summary>
    ''' Right-clicks kontrolka and clicks the item of the context menu it opened, found among the tool
    ''' strips that Mono's ToolStripManager lists in its field toolstrips.
    ''' </summary>
    Sub Menu(ByVal kontrolka As Control, ByVal pozycja As String)
        Zdarzenie(kontrolka, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, 10, 10, 0))
        Dim paski = CType(GetType(ToolStripManager).GetField("toolstrips", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing), List(Of WeakReference))
        Dim menu = paski.Select(Function(w) TryCast(w.Target, ContextMenuStrip)).Last(Function(m) m IsNot Nothing AndAlso m.Visible)
        menu.Items.Cast(Of ToolStripItem)().Single(Function(i) i.Text = pozycja).PerformClick()
        menu.Close()
    End Sub

    ''' <summary>The values of a grid's data rows, as text.</summary>
    Function Kolumna(ByVal tabela As DataGridView) As String()
        Return tabela.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) Convert.ToString(r.Cells(0).Value)).ToArray()
    End Function

    ''' <summary>Adds the values to a grid as text, a row each, as typed or pasted values stand there.</summary>
    Sub Wpisz(ByVal tabela As DataGridView, ParamArray wartosci() As Double)
        For Each w In wartosci
            tabela.Rows.Add(w.ToString("R"))
        Next
    End Sub
End Module
