Imports System.Reflection
Imports App.Settings

''' <summary>
''' Tests.exe run as a program: starts the program as its Sub Main does and, once its message
''' loop runs, clicks the main form's button or tray-menu item named in the first argument.
''' </summary>
Friend Module Child
    Sub Main(ByVal args() As String)
        Dim clock As New Timer With {.Interval = 3000}
        AddHandler clock.Tick, Sub()
                                   clock.Stop()
                                   GetType(MainForm).GetProperty(args(0), BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(MainForm.GetInstance()).PerformClick()
                               End Sub
        If args.Length > 0 Then clock.Start()
        AppHost.Main()
    End Sub

    ''' <summary>
    ''' Runs Tests.exe as a second copy of the program and hands back the process.
    ''' </summary>
    Friend Function Launch(ByVal click As String) As Process
        Return Process.Start(New ProcessStartInfo("mono", """" & Assembly.GetExecutingAssembly().Location & """ " & click) With {.UseShellExecute = False})
    End Function

    Friend Function Windows(ByVal name As String) As String
        Dim search As Process = Process.Start(New ProcessStartInfo("xdotool", "search --onlyvisible --maxdepth 1 --name """ & name & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim found As String = search.StandardOutput.ReadToEnd()
        search.WaitForExit()
        Return found.Trim()
    End Function
End Module
