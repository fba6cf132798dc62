Imports System.Threading
Imports App.Settings

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once for the whole run, as its Sub Main does, on a thread of its own with
''' its message loop; tests reach its forms through Run (My.Forms keeps its forms per thread, so
''' they are reached there too), and press keys and fill the clipboard
''' through the X tools, as a user would.
''' </summary>
Friend Module Ui
    Private _invoker As Control
    ''' <summary>
    ''' The item the language picker had selected at the first start.
    ''' </summary>
    Friend FirstRunChoice As Object
    Friend FirstRunShowedMain As Boolean

    Friend ReadOnly Property Main() As MainForm
        Get
            Start()
            Return MainForm.GetInstance()
        End Get
    End Property

    Friend Sub Start()
        If _invoker IsNot Nothing Then Return
        ' A second language file beside the program, so the picker offers two.
        File.WriteAllText(Path.Combine(Application.StartupPath, "Test.lng"), File.ReadAllText(Path.Combine(Application.StartupPath, "English.lng")).Replace("7=English", "7=Test language").Replace("1=Effects", "1=Test effects"))
        Dim ready As New ManualResetEvent(False)
        Dim loopThread As New Thread(Sub()
                                         _invoker = New Control
                                         _invoker.CreateControl()
                                         Dim handle As IntPtr = _invoker.Handle
                                         ready.Set()
                                         AppHost.Main()
                                     End Sub)
        loopThread.IsBackground = True
        loopThread.SetApartmentState(ApartmentState.STA)
        loopThread.Start()
        ready.WaitOne()
        FirstRunChoice = Run(Function() If(AppHost.Forms.LanguageForm.Visible, AppHost.Forms.LanguageForm.LanguageList.SelectedItem, Nothing))
        Run(Sub() AppHost.Forms.LanguageForm.OkButton.PerformClick())
        FirstRunShowedMain = Run(Function() MainForm.GetInstance().Visible)
    End Sub

    Friend Function Run(Of T)(ByVal work As Func(Of T)) As T
        Return CType(_invoker.Invoke(work), T)
    End Function

    ''' <summary>
    ''' Clicks a button of the main form as a user would, with the window shown and the button's
    ''' tab chosen. Runs on the program's thread.
    ''' </summary>
    Friend Sub Click(ByVal button As Button, ByVal tab As Integer)
        Main.RestoreWindow()
        Main.TabControl1.SelectedIndex = tab
        button.PerformClick()
    End Sub

    Friend Sub Run(ByVal work As Action)
        _invoker.Invoke(work)
    End Sub

    ''' <summary>
    ''' Starts the work on the program's thread and does not wait, for what opens a modal dialog.
    ''' </summary>
    Friend Sub Post(ByVal work As Action)
        _invoker.BeginInvoke(work)
    End Sub

    ''' <summary>
    ''' Loads the stored settings into the main form again, as the next start does.
    ''' </summary>
    Friend Sub Reload()
        Run(Sub()
                GetType(MainForm).GetField("_settingsLoaded", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(Main, False)
                Main.LoadSettings()
            End Sub)
    End Sub

    ''' <summary>
    ''' Holds the X keys down together for a moment, then lets them go.
    ''' </summary>
    Friend Sub Press(ByVal ParamArray keys() As String)
        Tool("xdotool", "keydown " & Join(keys))
        ' Ctrl is held past the next poll, at most a second away, so that poll sees Ctrl+PrintScreen
        ' together.
        Thread.Sleep(If(keys.Contains("ctrl"), 1200, 200))
        Array.Reverse(keys)
        Tool("xdotool", "keyup " & Join(keys))
    End Sub

    ''' <summary>
    ''' Waits for the dialog of that title, types the text into it and presses Return, and tells
    ''' whether it then closed.
    ''' </summary>
    Friend Function Answer(ByVal title As String, Optional ByVal text As String = "") As Boolean
        If Not WaitFor(Function() Child.Windows(title) <> "") Then Return False
        ' A file dialog shows its window before it has filled in its own fields.
        Thread.Sleep(1000)
        Tool("xdotool", "windowfocus --sync " & Child.Windows(title) & " type " & text)
        Tool("xdotool", "key Return")
        Return WaitFor(Function() Child.Windows(title) = "")
    End Function

    Friend Sub Tool(ByVal name As String, ByVal arguments As String)
        ' Its output goes to a pipe of its own, which xclip's background copy then holds.
        Process.Start(New ProcessStartInfo(name, arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}).WaitForExit()
    End Sub

    ''' <summary>
    ''' Puts a PNG picture of the given size on the X clipboard: white, with the colour in the
    ''' top-left 10x10 square.
    ''' </summary>
    Friend Sub ClipboardPicture(ByVal width As Integer, ByVal height As Integer, ByVal colour As Color)
        Dim file As String = Picture(width, height, Color.White, colour)
        Tool("xclip", "-selection clipboard -t image/png -i """ & file & """")
    End Sub

    ''' <summary>
    ''' Writes a PNG of one colour, with a 10x10 square of another in its top-left corner.
    ''' </summary>
    Friend Function Picture(ByVal width As Integer, ByVal height As Integer, ByVal back As Color, ByVal corner As Color) As String
        Dim file As String = Path.GetTempFileName() & ".png"
        Using image As New Bitmap(width, height), g As Graphics = Graphics.FromImage(image)
            g.Clear(back)
            g.FillRectangle(New SolidBrush(corner), 0, 0, 10, 10)
            image.Save(file)
        End Using
        Return file
    End Function

    ''' <summary>
    ''' Writes a stand-in editor: a script that notes the file it was asked to open in
    ''' "script.opened".
    ''' </summary>
    Friend Function Editor() As String
        Dim script As String = Path.Combine(NewFolder(), "editor")
        File.WriteAllText(script, "#!/bin/sh" & vbLf & "printf %s ""$1"" > """ & script & ".opened""" & vbLf)
        Tool("chmod", "+x """ & script & """")
        Return script
    End Function

    Friend Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' Waits up to the given seconds for the condition.
    ''' </summary>
    Friend Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 10) As Boolean
        Dim limit As Date = Now.AddSeconds(seconds)
        Do Until condition()
            If Now > limit Then Return False
            Thread.Sleep(100)
        Loop
        Return True
    End Function

    ''' <summary>
    ''' Sets up "all monitors" shots into a fresh folder, presses the keys with a picture of the
    ''' given size on the clipboard, and hands back the files that then appear.
    ''' </summary>
    Friend Function Shoot(ByVal template As String, ByVal count As Integer, ByVal ParamArray keys() As String) As String()
        Dim folder As String = NewFolder()
        Run(Sub()
                Main.AllMonitorsCheck.Checked = True
                Main.FileCheck.Checked = True
                Main.SaveFolderTextBox.Text = folder & "\"
                Main.PrefixTextBox.Text = template
            End Sub)
        ClipboardPicture(200, 100, Color.Blue)
        Press(keys)
        ' A count of 0 expects no shot, and waits less for it.
        WaitFor(Function() Directory.GetFiles(folder).Length >= Math.Max(count, 1), If(count = 0, 3, 10))
        ' Past the next poll, at most a second after a shot, so a press reported twice shows a file more.
        Thread.Sleep(1500)
        Return Directory.GetFiles(folder)
    End Function

    Friend Function Pixel(ByVal file As String, ByVal x As Integer, ByVal y As Integer) As Color
        Using image As New Bitmap(file)
            Return image.GetPixel(x, y)
        End Using
    End Function
End Module
