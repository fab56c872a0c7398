Imports System.IO

Public Class StatusBarTests
    <Fact>
    Sub StatusBarLinksOpenTheirAddressesInExplorer()
        '一个记下地址的 explorer.exe，放在 PATH 的最前面
        Dim 目录 As String = Path.Combine(Path.GetTempPath(), "explorer-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(目录)
        Dim 记录 As String = Path.Combine(目录, "opened.txt")
        File.WriteAllText(Path.Combine(目录, "explorer.exe"), "#!/bin/sh" & vbLf & "echo ""$*"" >> '" & 记录 & "'" & vbLf)
        ' The script must be made executable, and the ':' PATH separator is the Unix one, so this
        ' test needs a system with sh.
        Process.Start("chmod", "+x """ & Path.Combine(目录, "explorer.exe") & """").WaitForExit()
        Dim 原路径 As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", 目录 & ":" & 原路径)
        Try
            Using form = Window.Open()
                Window.Click(form, form.BarButtonItem2)
                Window.Click(form, form.BarButtonItem8)
                ' The form does not wait for the launches, so the test polls until both lines are
                ' written. It then sorts them because their order is not fixed.
                Window.Pump(Function() File.Exists(记录) AndAlso File.ReadAllLines(记录).Length = 2)
                Assert.Equal({"http://toolbox-home.example", "http://www.dralarex.org"}, File.ReadAllLines(记录).OrderBy(Function(l) l))
            End Using
        Finally
            ' PATH is restored even when an assertion fails, so later processes find the real
            ' programs.
            Environment.SetEnvironmentVariable("PATH", 原路径)
        End Try
    End Sub
End Class
