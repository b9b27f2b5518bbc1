<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program as its user does and works it as a user would: each run on a thread of its own,
''' every dialog that opens answered in turn.
''' </summary>
Friend Module Obsluha

    ''' <summary>
    ''' Runs the program through My.Application, as its start does. Once its window is ready, does the
    ''' steps and closes it where they leave it open; with no steps, waits for it to end by itself.
    ''' Returns the dialogs seen.
    ''' </summary>
    Friend Function Spust(odpovedi As Action(Of Form)(), Optional kroky As Action(Of Form1) = Nothing) As List(Of String)
        Dim zbyva As New Queue(Of Action(Of Form))(odpovedi)
        Dim videno As New List(Of String)
        Dim chyba As Exception = Nothing
        Dim vlakno As New Threading.Thread(
            Sub()
                Dim odpovidac As New Timer With {.Interval = 100}
                AddHandler odpovidac.Tick,
                    Sub()
                        Dim dialog As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not f.Tag Is odpovidac)
                        If dialog Is Nothing OrElse zbyva.Count = 0 Then Return
                        dialog.Tag = odpovidac
                        videno.Add(dialog.Text & ": " & dialog.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(dialog))
                        zbyva.Dequeue()(dialog)
                    End Sub
                odpovidac.Start()
                Dim pripraveno As EventHandler = Nothing
                pripraveno =
                    Sub()
                        Dim okno As Form1 = Application.OpenForms.OfType(Of Form1).FirstOrDefault
                        If okno Is Nothing OrElse Not okno.Visible OrElse Application.OpenForms.Count > 1 Then Return
                        RemoveHandler Application.Idle, pripraveno
                        If kroky Is Nothing Then Return
                        Try
                            kroky(okno)
                        Catch ex As Exception
                            chyba = ex
                        End Try
                        If Not okno.IsDisposed Then okno.Close()
                    End Sub
                AddHandler Application.Idle, pripraveno
                Dim program As New Global.Sumar.My.MyApplication
                program.Run(New String() {})
                RemoveHandler Application.Idle, pripraveno
                odpovidac.Dispose()
                'okna, ktera by zanikla s koncem procesu
                For Each okno As Form In Application.OpenForms.Cast(Of Form).ToList
                    okno.Dispose()
                Next
            End Sub)
        vlakno.SetApartmentState(Threading.ApartmentState.STA)
        vlakno.Start()
        Assert.True(vlakno.Join(60000), "Program neskončil.")
        If chyba IsNot Nothing Then Throw New Exception(chyba.Message, chyba)
        Assert.Empty(zbyva)
        Return videno
    End Function

    ''' <summary>An answer: the user clicks the dialog's button with this text.</summary>
    Friend Function Klik(text As String) As Action(Of Form)
        Return Sub(dialog) dialog.Controls.OfType(Of Button).First(Function(b) b.Text = text).PerformClick()
    End Function

    ''' <summary>The user types a code into the EAN field and presses Enter.</summary>
    Friend Sub Naskenuj(okno As Form1, kod As String)
        okno.eanInput.Text = kod
        okno.AcceptButton.PerformClick()
    End Sub
End Module
