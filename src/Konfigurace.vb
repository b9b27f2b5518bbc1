Public Class Konfigurace

    'nastaveni aplikace (Interaction.SaveSetting / GetSetting)
    Private Const Aplikace As String = "Sumar"
    Private Const Sekce As String = "Konfigurace"

    Public ReadOnly Property TrialPeriod As Integer
        Get
            Return 30
        End Get
    End Property

    ''' <summary>
    ''' Whole days since the first start, whose date is saved the first time it is needed.
    ''' </summary>
    Public ReadOnly Property TrialDays As Integer
        Get
            Dim prvniSpusteni As String = GetSetting(Aplikace, Sekce, "PrvniSpusteni", "")
            If prvniSpusteni = "" Then
                prvniSpusteni = Format(Today, "yyyy-MM-dd")
                SaveSetting(Aplikace, Sekce, "PrvniSpusteni", prvniSpusteni)
            End If
            Return DateDiff(DateInterval.Day, CDate(prvniSpusteni), Today)
        End Get
    End Property

    'MAC adresa prvniho aktivniho sitoveho rozhrani
    Public ReadOnly Property FyMacAddr As String
        Get
            For Each rozhrani As Net.NetworkInformation.NetworkInterface In Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces
                If rozhrani.OperationalStatus = Net.NetworkInformation.OperationalStatus.Up AndAlso rozhrani.NetworkInterfaceType <> Net.NetworkInformation.NetworkInterfaceType.Loopback Then
                    Return rozhrani.GetPhysicalAddress.ToString
                End If
            Next
            Return ""
        End Get
    End Property

    Public ReadOnly Property GetLicCode As String
        Get
            Return GetSetting(Aplikace, Sekce, "LicCode", "")
        End Get
    End Property

    Public Sub SaveLicCode(kod As String)
        SaveSetting(Aplikace, Sekce, "LicCode", kod)
    End Sub

    'bez ulozeneho kodu, ktery patri k tomuto pocitaci, je to trial verze
    Public ReadOnly Property isTrial As Boolean
        Get
            Dim kod As String = GetLicCode
            Return kod = "" OrElse Not FyMacAddr = kod
        End Get
    End Property
End Class
