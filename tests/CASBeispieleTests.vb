''' <summary>
''' The key menu of 027 in a terminal, each run on a fresh CAS policy from cas-umgebung.sh. Mono reads
''' policy levels only from files with the configuration wrapper, which its SavePolicy leaves out,
''' so each result is checked by listing the groups in the same run.
''' </summary>
Public Class CASBeispieleTests

    Private Shared ReadOnly Programm As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CASBeispiele.exe")

    ''' <summary>"Kapitel 14-Policy" with one child group, as the User level holds it after job 1.</summary>
    Private Const Kapitel14 As String =
        "<CodeGroup class=""UnionCodeGroup"" version=""1"" Name=""Kapitel 14-Policy"">" &
        "<IMembershipCondition class=""AllMembershipCondition"" version=""1""/>" &
        "<PermissionSet class=""System.Security.NamedPermissionSet"" version=""1"" Unrestricted=""true"" Name=""FullTrust""/>" &
        "<CodeGroup class=""UnionCodeGroup"" version=""1"" Name=""Untergruppe"">" &
        "<IMembershipCondition class=""AllMembershipCondition"" version=""1""/>" &
        "<PermissionSet class=""System.Security.PermissionSet"" version=""1""/></CodeGroup></CodeGroup>"

    <Fact>
    Public Sub UrlCodegruppe_HaeltAnMonosUrlFuerDenUncPfad()
        ' Mono's Url cannot parse \\fileserver.example\VSTO\*: UrlMembershipCondition throws, no group is added.
        Dim ausgabe = ImTerminal(Programm, "5. Ende", "1" & vbCr & "4" & vbCr & "5", CasUmgebung())

        Assert.Contains("System-Error: Invalid URI: The hostname could not be parsed", ausgabe)
        Assert.Contains("Anzahl Codegruppen: 0", ausgabe)
    End Sub

    <Fact>
    Public Sub StrongNameCodegruppe_WirdMitDemSchluesselDerAssemblyAngelegtUndGespeichert()
        Dim umgebung = CasUmgebung()
        Dim ausgabe = ImTerminal(Programm, "5. Ende", "2" & vbCr & "4" & vbCr & "5", umgebung)

        Assert.Contains("StrongName-Codegruppe wurde angelegt.", ausgabe)
        Assert.Contains("***Codegruppe: Kapitel 14-Policy (Strong)", ausgabe)
        Assert.Contains("Anzahl Codegruppen: 1", ausgabe)
        Dim schluessel = Reflection.AssemblyName.GetAssemblyName(Programm).GetPublicKey()
        Assert.NotEmpty(schluessel)
        Dim gespeichert = File.ReadAllText(Path.Combine(umgebung("HOME"), ".config", "mono", "security.config"))
        Assert.Contains("PublicKeyBlob=""" & BitConverter.ToString(schluessel).Replace("-", "") & """", gespeichert)
    End Sub

    <Fact>
    Public Sub CodegruppeEntfernen_EntferntKapitel14UndFindetSieDannNichtMehr()
        Dim ausgabe = ImTerminal(Programm, "5. Ende", "3" & vbCr & "4" & vbCr & "3" & vbCr & "5", CasUmgebung(Kapitel14))

        Assert.Contains("Codegruppe Kapitel 14-Policy wurde entfernt.", ausgabe)
        Assert.Contains("Anzahl Codegruppen: 0", ausgabe)
        Assert.Contains("Codegruppe Kapitel 14-Policy wurde nicht gefunden!", ausgabe)
    End Sub

    <Fact>
    Public Sub CodegruppenAuflisten_ZeigtJedeTiefeUndZaehltAlleGruppen()
        Dim ausgabe = ImTerminal(Programm, "5. Ende", "4" & vbCr & "5", CasUmgebung(Kapitel14))

        Assert.Contains("***Codegruppe: Kapitel 14-Policy" & vbLf & "******Codegruppe: Untergruppe", ausgabe)
        Assert.Contains("Anzahl Codegruppen: 2", ausgabe)
    End Sub

End Class
