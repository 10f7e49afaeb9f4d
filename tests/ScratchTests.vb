Imports System.IO
Public Class ScratchTests
    Inherits ProgramTest

    <Fact>
    Public Sub Scratch2()
        Dim bin = Path.Combine(Path.GetTempPath(), "zbin")
        Directory.CreateDirectory(bin)
        File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$@"" >> " & bin & "/opened" & vbLf)
        Process.Start("chmod", "+x " & bin & "/xdg-open").WaitForExit()
        Environment.SetEnvironmentVariable("PATH", bin & ":" & Environment.GetEnvironmentVariable("PATH"))
        File.WriteAllText(Path.Combine(bin, "BitplusPro.exe"), "#!/bin/sh" & vbLf & "echo bpp >> " & bin & "/opened" & vbLf)
        Process.Start("chmod", "+x " & bin & "/BitplusPro.exe").WaitForExit()
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\Pelvolor\BitplusPRO9\FilePath").SetValue("Program", bin)
        FirstStart()
        Dim said = Ui.Answer(Sub()
                                 Forms.TopMenu.mnuHelpFile.PerformClick()
                                 Forms.TopMenu.nmuHome.PerformClick()
                                 Ui.Click(Forms.TopMenu.Button_BPP)
                                 Ui.Click(Forms.TopMenu.Button_BRFM)
                             End Sub, Ui.Reply(DialogResult.OK))
        Console.WriteLine(String.Join(vbLf, said))
        Threading.Thread.Sleep(1000)
        Console.WriteLine(File.ReadAllText(bin & "/opened"))
    End Sub
End Class
