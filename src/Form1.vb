''' <summary>
''' Works like a simple till: it totals price codes typed or scanned into a text box and prints a
''' summary label. Each valid code yields an amount that is appended to ListBox1 and added to the
''' Suma field, whose formatted value is shown in LCelkem. Deleting an item subtracts it again, so
''' the list, Suma and LCelkem stay in step. Printing passes the date, item count and total to a
''' FastReport template stored next to the executable, then clears all three. Form load checks the
''' trial state in Konfigurace first and may block the form before any of this is set up.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Running total of every amount in ListBox1; only the add, delete and print handlers change
    ''' it.
    ''' </summary>
    Private Suma As Double = 0.0
    Private AppStartupPath As String = ""

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Kontrola trial verze
        Dim Konfigurace As New Konfigurace
        If Konfigurace.isTrial = True Then
            'testovaci softwary
            Dim zbyva As Integer = Konfigurace.TrialPeriod - Konfigurace.TrialDays
            If zbyva < 1 Then
                Me.Text = Me.Text & " - Trial verze vypršela."
                MsgBox("Trial verze vypršela", MsgBoxStyle.Information, "TRIAL")
                ' Hides the main panel so nothing can be entered while expired.
                Panel2.Enabled = False
                Panel2.Visible = False
                Dim f As New Licence
                ' Cancelling the licence dialog ends the application; otherwise the method still
                ' returns below and skips the setup that follows.
                If f.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                    Application.ExitThread
                    Application.Exit
                End If
                Exit Sub
            End If
        Else
            If Not Konfigurace.FyMacAddr = Konfigurace.GetLicCode Then
            End If
            ' On a licensed copy the activation menu item is not needed.
            AktivaceToolStripMenuItem.Enabled = False
        End If
        Me.WindowState = FormWindowState.Maximized
        ListBox1.Items.Clear()
        eanInput.Text = ""
        eanInput.Focus
        ' Captured once here; the print and template handlers build the stitek.frx path from it.
        AppStartupPath = Application.StartupPath
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If MsgBox("Opravdu ukončit aplikaci?", vbYesNo + vbQuestion, "Konec") = vbYes Then
            Me.Dispose
            Application.Exit
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If eanInput.Text.Trim.Length <> 0 Then
            ' Only nine-character codes are read; any other input is dropped silently and the box
            ' is cleared.
            If eanInput.Text.Trim.Length = 9 Then
                'cena
                Dim cena As String = eanInput.Text.Trim.Substring(2, eanInput.Text.Trim.Length - 4) & "," & eanInput.Text.Trim.Substring(eanInput.Text.Trim.Length - 2)
                If IsNumeric(cena) Then
                    Dim m As Double = 0.0
                    ' Parsed with the current culture, so the comma acts as the decimal separator
                    ' only where that culture uses one.
                    Double.TryParse(cena, m)
                    ' Zero amounts are never listed, so the delete handler never meets a zero
                    ' item.
                    If m <> 0.0 Then
                        ListBox1.Items.Add(m.ToString("N"))
                        Suma = Suma + m
                        LCelkem.Text = Suma.ToString("N")
                    End If

                End If
            End If
        End If
        eanInput.Text = ""
        eanInput.Focus()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If ListBox1.SelectedItems.Count > 0 Then
            If MsgBox("Opravdu smazat položku?", vbYesNo + vbQuestion, "Smazat") = vbYes Then
                ' Items hold the N-formatted text, so the amount is parsed back from it before it
                ' is subtracted.
                Dim text As String = ListBox1.SelectedItem.ToString
                If IsNumeric(text) Then
                    Dim m As Double = 0.0
                    Double.TryParse(text, m)
                    If m <> 0.0 Then
                        ListBox1.Items.Remove(ListBox1.SelectedItem)
                        Suma = Suma - m
                        LCelkem.Text = Suma.ToString("N")
                    End If
                End If
            End If
        Else
            MsgBox("Vyberte položku pro smazání.", vbInformation, "Smazat")
        End If
        eanInput.Focus()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim report As New FastReport.Report
        ' Without the template nothing prints and the list is kept.
        If Not System.IO.File.Exists(AppStartupPath & "\stitek.frx") Then
            MsgBox("Nebyl nalezen formulář štítku, prosím vytvořte ho v nastavení aplikace.", vbCritical, "Chyba")
            Exit Sub
        End If
        report.Load(AppStartupPath & "\stitek.frx")

        'Naplneni datovou tabulku
        Dim dt As New DataTable
        dt.TableName = "stitek"
        dt.Columns.Add("datum", GetType(System.DateTime))
        dt.Columns.Add("pocet", GetType(Integer))
        dt.Columns.Add("cena", GetType(Double))
        ' One row holds the current time, the item count and the total read back from the label
        ' text rather than from Suma.
        dt.Rows.Add(Now, ListBox1.Items.Count, CDbl(LCelkem.Text))

        Try
            Dim ds As New DataSet
            ds.Tables.Add(dt)
            ' Registered under the same stitek name that the template designer uses.
            report.RegisterData(ds, "stitek")
            report.GetDataSource("stitek").Enabled = True

            'Tisk
            Dim printerSettings As New System.Drawing.Printing.PrinterSettings
            Try
                report.Prepare(True)
                report.PrintPrepared(printerSettings)
                ' The list and total are reset only once the label has printed.
                ListBox1.Items.Clear()
                LCelkem.Text = "0,00"
                Suma = 0.0
            Catch ex As Exception
                MsgBox(ex.Message, vbCritical, "Chyba")
            End Try
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Chyba")
        End Try
        eanInput.Focus()
    End Sub

    Private Sub KonecToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KonecToolStripMenuItem.Click
        'konec
        If MsgBox("Opravdu ukončit aplikaci?", vbYesNo + vbQuestion, "Konec") = vbYes Then
            Me.Dispose
            Application.Exit
        End If
    End Sub

    Private Sub EditaceŠítkuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditaceŠítkuToolStripMenuItem.Click
        'nastaveni frx sablony
        Dim report As New FastReport.Report
        If System.IO.File.Exists(AppStartupPath & "\stitek.frx") Then
            report.Load(AppStartupPath & "\stitek.frx")
        Else
            ' With no template yet, setting FileName gives the designer a path to save a new one
            ' to.
            report.FileName = AppStartupPath & "\stitek.frx"
        End If

        'Naplneni datovou tabulku
        Dim dt As New DataTable
        dt.TableName = "stitek"
        dt.Columns.Add("datum", GetType(System.DateTime))
        dt.Columns.Add("pocet", GetType(Integer))
        dt.Columns.Add("cena", GetType(Double))

        Try
            Dim ds As New DataSet
            ds.Tables.Add(dt)
            report.RegisterData(ds, "stitek")
            report.GetDataSource("stitek").Enabled = True
            Try
                report.Prepare(True)
                report.Design
            Catch ex As Exception
                MsgBox(ex.Message, vbCritical, "Chyba")
            End Try
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, "Chyba")
        End Try
    End Sub

    Private Sub AktivaceToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AktivaceToolStripMenuItem.Click
        ' Opens the licence dialog modally; its result is not used.
        Dim f As New Licence
        f.ShowDialog
    End Sub
End Class
