''' <summary>
''' End-to-end tests that start the whole program through Spust and act on its main window as a user
''' would. Each test lists its dialog answers in the order the dialogs open, and checks both the
''' dialog texts that Spust returns and the window state. Settings are reset in the constructor, so
''' each test starts as a fresh trial. Tests run one at a time, because they share the registry
''' settings, the label template file and one printer.
''' </summary>
Public Class ProgramTests

    'kazdy test zacina s cerstvym nastavenim
    Public Sub New()
        ' Clearing both values makes the next TrialDays call record today as the first start and
        ' leaves no license code, so isTrial is true.
        SaveSetting("Sumar", "Konfigurace", "PrvniSpusteni", "")
        SaveSetting("Sumar", "Konfigurace", "LicCode", "")
    End Sub

    <Fact>
    Public Sub StartNaCerstvemNastaveniJeTrialSPanelemEan()
        Dim dialogy = Spust({},
            Sub(okno)
                ' A fresh trial is expected to show the EAN panel, keep activation enabled, and
                ' put focus in the EAN field.
                Assert.True(okno.Panel2.Visible)
                Assert.True(okno.AktivaceToolStripMenuItem.Enabled)
                Assert.Empty(okno.ListBox1.Items)
                Assert.Same(okno.eanInput, okno.ActiveControl)
            End Sub)
        ' No dialog is expected while the trial is still running.
        Assert.Empty(dialogy)
    End Sub

    <Fact>
    Public Sub PoTricetiDnechTrialVyprsiAStornoUkonciProgram()
        ' DateDiff of this date against Today gives 30, equal to TrialPeriod, so this is the first
        ' day the trial counts as expired.
        SaveSetting("Sumar", "Konfigurace", "PrvniSpusteni", Format(Today.AddDays(-30), "yyyy-MM-dd"))
        Dim titulek As String = Nothing, panelEan As Boolean = True
        ' With no steps, Spust waits for the program to end on its own. Storno in the activation
        ' dialog is what ends it.
        Dim dialogy = Spust({Klik("OK"),
            Sub(licence)
                ' The default form instance is read here because steps are only given to Spust
                ' when Form1 is the sole open form.
                Dim okno As Form1 = Global.Sumar.My.MyProject.Forms.Form1
                titulek = okno.Text
                panelEan = okno.Panel2.Visible
                Klik("Storno")(licence)
            End Sub})
        ' The Licence form has no msgbox_text field, so its entry ends after the colon.
        Assert.Equal({"TRIAL: Trial verze vypršela", "Aktivace: "}, dialogy)
        Assert.Equal("Sumář - Trial verze vypršela.", titulek)
        Assert.False(panelEan)
    End Sub

    <Fact>
    Public Sub PridaniDvouPolozekSectePrice()
        Spust({},
            Sub(okno)
                Naskenuj(okno, "290012550")
                Naskenuj(okno, "290000199")
                ' The second price, 1,99, added to 125,50 gives the total 127,49.
                Assert.Equal({"125,50", "1,99"}, okno.ListBox1.Items.Cast(Of String))
                Assert.Equal("127,49", okno.LCelkem.Text)
                Assert.Equal("", okno.eanInput.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub NeplatnyKodNicNepridaAPoleSeVyprazdni()
        Spust({},
            Sub(okno)
                ' Empty, blank, too short, too long, non-digit and one more nine-digit code must
                ' all be rejected, and the field must still be cleared each time.
                For Each kod In {"", "   ", "29001255", "2900125500", "29ab12550", "290000000"}
                    Naskenuj(okno, kod)
                    Assert.Equal("", okno.eanInput.Text)
                Next
                Assert.Empty(okno.ListBox1.Items)
                Assert.Equal("0,00", okno.LCelkem.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub SmazaniPotvrzenePolozkyOdectePodleJejihoTextu()
        ' The one answer confirms the deletion.
        Spust({Klik("Yes")},
            Sub(okno)
                Naskenuj(okno, "290012550")
                Naskenuj(okno, "291234560")
                okno.ListBox1.SelectedIndex = 1
                ' Only the selected second item is removed, and the total drops back to the first
                ' price.
                okno.Button1.PerformClick()
                Assert.Equal({"125,50"}, okno.ListBox1.Items.Cast(Of String))
                Assert.Equal("125,50", okno.LCelkem.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub SmazaniBezVyberuNeboBezPotvrzeniNicNemeni()
        ' OK closes the "select an item" message from the first click. No declines the
        ' confirmation from the second click.
        Dim dialogy = Spust({Klik("OK"), Klik("No")},
            Sub(okno)
                Naskenuj(okno, "290012550")
                okno.Button1.PerformClick()
                okno.ListBox1.SelectedIndex = 0
                okno.Button1.PerformClick()
                Assert.Equal({"125,50"}, okno.ListBox1.Items.Cast(Of String))
                Assert.Equal("125,50", okno.LCelkem.Text)
            End Sub)
        Assert.Equal({"Smazat: Vyberte položku pro smazání.", "Smazat: Opravdu smazat položku?"}, dialogy)
    End Sub

    <Fact>
    Public Sub TiskBezSablonyNeboSChybouVeSabloneHlasiChybuAPonechaSeznam()
        ' Form1 looks for the label template in the program's startup directory.
        Dim sablona As String = Application.StartupPath & "\stitek.frx"
        Dim dialogy = Spust({Klik("OK"), Klik("OK")},
            Sub(okno)
                Naskenuj(okno, "290012550")
                ' With no template file, printing must report the error and keep the list.
                okno.Button2.PerformClick()
                Assert.Equal({"125,50"}, okno.ListBox1.Items.Cast(Of String))
                'sablona bez stranky: priprava stitku selze
                IO.File.WriteAllText(sablona, "<Report/>")
                Try
                    okno.Button2.PerformClick()
                Finally
                    ' The template is deleted even when the click throws, so later tests start
                    ' without one.
                    IO.File.Delete(sablona)
                End Try
                Assert.Equal({"125,50"}, okno.ListBox1.Items.Cast(Of String))
                Assert.Equal("125,50", okno.LCelkem.Text)
            End Sub)
        Assert.Equal("Chyba: Nebyl nalezen formulář štítku, prosím vytvořte ho v nastavení aplikace.", dialogy(0))
        Assert.StartsWith("Chyba: ", dialogy(1))
    End Sub

    <Fact>
    Public Sub EditaceStitkuVytvoriSablonuPodleNizSeTiskne()
        Dim sablona As String = Application.StartupPath & "\stitek.frx"
        ' LABELS names the directory where the printer writes PDF files. pred is one second back,
        ' so a file written in the same second still counts.
        Dim pdf As New IO.DirectoryInfo(Environment.GetEnvironmentVariable("LABELS"))
        Dim pred As Date = Now.AddSeconds(-1)
        Try
            Spust({},
                Sub(okno)
                    ' Design saves the registered schema, and because the page has no text yet, it
                    ' also adds one text per column.
                    okno.EditaceŠítkuToolStripMenuItem.PerformClick()
                    Dim sloupce = XElement.Load(sablona).<Dictionary>.<DataSource>.Where(Function(d) d.@Name = "stitek").<Column>
                    Assert.Equal({"datum:System.DateTime", "pocet:System.Int32", "cena:System.Double"}, sloupce.Select(Function(c) c.@Name & ":" & c.@DataType))
                    Naskenuj(okno, "290012550")
                    Naskenuj(okno, "290000199")
                    okno.Button2.PerformClick()
                    ' A successful print clears both the list and the total.
                    Assert.Empty(okno.ListBox1.Items)
                    Assert.Equal("0,00", okno.LCelkem.Text)
                End Sub)
        Finally
            IO.File.Delete(sablona)
        End Try
        'cups-pdf zapise stitek az po chvili
        Dim text As String = ""
        ' The PDF is polled for at most 60 × 500 ms, about 30 seconds.
        For pokus = 1 To 60
            Dim stitek = If(IO.Directory.Exists(pdf.FullName), pdf.GetFiles("*.pdf").FirstOrDefault(Function(f) f.LastWriteTime >= pred), Nothing)
            If stitek IsNot Nothing Then
                Dim pdftotext = Process.Start(New ProcessStartInfo("pdftotext", """" & stitek.FullName & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                text = pdftotext.StandardOutput.ReadToEnd
                ' A file found early may not hold the total yet, so polling goes on until it does.
                If text.Contains("127,49") Then Exit For
            End If
            Threading.Thread.Sleep(500)
        Next
        Assert.StartsWith(Today.ToString("d"), text)
        ' The first line is the date. The remaining lines must be the count 2 and the total
        ' 127,49.
        Assert.Equal({"2", "127,49"}, text.Split({vbLf, vbFormFeed}, StringSplitOptions.RemoveEmptyEntries).Skip(1))
    End Sub

    <Fact>
    Public Sub AktivaceUloziZadanyKodACiziKodTrialNekonci()
        ' The Licence dialog is filled in and confirmed, which saves the code.
        Spust({Sub(licence)
                   DirectCast(licence, Licence).licInput.Text = "NESPRAVNY-KOD"
                   Klik("OK")(licence)
               End Sub},
            Sub(okno) okno.AktivaceToolStripMenuItem.PerformClick())
        Assert.Equal("NESPRAVNY-KOD", GetSetting("Sumar", "Konfigurace", "LicCode"))
        ' In a second run, the saved code differs from the MAC address, so isTrial stays true and
        ' activation stays enabled.
        Spust({}, Sub(okno) Assert.True(okno.AktivaceToolStripMenuItem.Enabled))
    End Sub

    <Fact>
    Public Sub KonecSeZeptaANaAnoUkonciProgram()
        ' No keeps the window open after the menu's question. Yes ends it after Button4 asks the
        ' same question.
        Dim dialogy = Spust({Klik("No"), Klik("Yes")},
            Sub(okno)
                okno.KonecToolStripMenuItem.PerformClick()
                Assert.False(okno.IsDisposed)
                okno.Button4.PerformClick()
                Assert.True(okno.IsDisposed)
            End Sub)
        Assert.Equal({"Konec: Opravdu ukončit aplikaci?", "Konec: Opravdu ukončit aplikaci?"}, dialogy)
    End Sub
End Class
