''' <summary>
''' Dialog whose button stores the trimmed text of licInput as the license code through Konfigurace.
''' </summary>
Public Class Licence

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        'ulozeni licencniho kodu
        Dim Konfigurace As New Konfigurace
        Konfigurace.SaveLicCode(licInput.Text.Trim)
    End Sub
End Class
