Imports System.Windows.Forms

''' <summary>
''' What the tests share: starting a part's program under Mono, a working folder in which the fixed
''' paths c:\… land (MONO_IOMAP=all maps c:\x to c:/x below the current folder), and clicking.
''' </summary>
Public Module Hilfen

    Public Function Starte(programm As String, eingabe As String, Optional ordner As String = Nothing) As String
        Dim info As New ProcessStartInfo("mono", """" & programm & """") With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True,
            .WorkingDirectory = If(ordner, Path.GetDirectoryName(programm))}
        Using p = Process.Start(info)
            p.StandardInput.Write(eingabe)
            p.StandardInput.Close()
            Dim ausgabe = p.StandardOutput.ReadToEnd()
            Assert.True(p.WaitForExit(60000), "Das Programm endet nicht.")
            Return ausgabe
        End Using
    End Function

    ''' <summary>
    ''' A fresh current folder with the folder c: in it and C: as a link to it (the drive letter
    ''' keeps its case); returns the folder c:.
    ''' </summary>
    Public Function LaufwerkC() As String
        Dim ordner = Path.Combine(Path.GetTempPath(), "Enterprise.Tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(ordner, "c:"))
        Process.Start("ln", "-s c: " & Path.Combine(ordner, "C:")).WaitForExit()
        Directory.SetCurrentDirectory(ordner)
        Return Path.Combine(ordner, "c:")
    End Function

    ''' <summary>
    ''' Clicks the button of the shown form and returns what the click threw: a program started by
    ''' name that is not found here (Winword.exe, iexplore.exe) throws Win32Exception.
    ''' </summary>
    Public Function Klicke(form As Form, button As Button) As Exception
        form.Show()
        Return Record.Exception(Sub() button.PerformClick())
    End Function

End Module
