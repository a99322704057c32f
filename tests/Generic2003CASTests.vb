Imports System.Configuration.Install
Imports System.Security
Imports System.Security.Policy
Imports System.Windows.Forms

''' <summary>
''' The installer as an installer tool runs it, in this process, whose MONO_CFG_DIR and HOME .ci/run
''' points at a CAS policy from cas-umgebung.sh.
''' </summary>
Public Class Generic2003CASTests

    Private Shared Function Gruppe() As CodeGroup
        Dim ebenen = SecurityManager.PolicyHierarchy()
        Do While ebenen.MoveNext()
            Dim ebene = CType(ebenen.Current, PolicyLevel)
            If ebene.Label = "User" Then Return ebene.RootCodeGroup.Children.Cast(Of CodeGroup)().SingleOrDefault(Function(g) g.Name = "VSTO_CASTest_2003")
        Loop
        Return Nothing
    End Function

    <Fact>
    Public Sub InstallUndUninstall_LegenDieGruppeFuerDenInstallationsordnerAnUndEntfernenSie()
        Dim installer As New Generic2003CAS.Installer() With {.Context = New InstallContext(Nothing, {"AssInstallPfad=C:\VSTO\Loesung.dll"})}
        Dim zustand As New Hashtable()

        ' Without the parameter the install fails, so the installer tool reports it, and adds no group.
        Dim ohneParameter As New Generic2003CAS.Installer() With {.Context = New InstallContext(Nothing, {})}
        Assert.Throws(Of InstallException)(Sub() ohneParameter.Install(New Hashtable()))
        Assert.Null(Gruppe())

        ' Mono's InstallContext takes the parameters in lower case; the install shows no message.
        Assert.Empty(MitMeldungen(Sub() installer.Install(zustand)))
        Assert.Equal(New UrlMembershipCondition("c:\vsto\*").Url, CType(Gruppe().MembershipCondition, UrlMembershipCondition).Url)
        MitMeldungen(Sub() installer.Install(zustand))
        Assert.NotNull(Gruppe())
        installer.Commit(zustand)
        installer.Uninstall(zustand)
        Assert.Null(Gruppe())
    End Sub

    <Fact>
    Public Sub MonosInstallutil_ReichtDenParameterNichtWeiter()
        ' Mono's installutil builds an InstallContext that it never hands to the installer, and it
        ' takes no parameters: Install stops at Context.Parameters (logged) and adds no group.
        Dim umgebung = CasUmgebung()
        Dim info As New ProcessStartInfo("mono", "/usr/lib/mono/4.5/installutil.exe Generic2003CAS.dll") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True,
            .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory}
        For Each eintrag In umgebung
            info.EnvironmentVariables(eintrag.Key) = eintrag.Value
        Next
        Using p = Process.Start(info)
            Dim ausgabe = p.StandardOutput.ReadToEnd() & p.StandardError.ReadToEnd()
            p.WaitForExit()
            Assert.Contains("M: OnBeforeInstall", ausgabe)
            Assert.Contains("Can not create installer of type Generic2003CAS.Installer", ausgabe)
        End Using
        Assert.DoesNotContain("VSTO_CASTest_2003", File.ReadAllText(Path.Combine(umgebung("HOME"), ".config", "mono", "security.config")))
    End Sub

End Class
