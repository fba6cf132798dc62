Imports AutoScreen

Namespace Global.App.Settings

    ''' <summary>
    ''' The start of the program, and the one place its forms are reached from. Every name hands
    ''' back the same instance of its form: the main form is its own default instance, the others
    ''' come from My.Forms.
    ''' </summary>
    Friend Class AppHost
        Private Shared ReadOnly _forms As New AppHost
        Private Shared _splash As Form

        ''' <summary>
        ''' Shows the splash, loads the main form hidden into the tray, then runs the message loop
        ''' with no main form. Exit ends the program with End.
        ''' </summary>
        Public Shared Sub Main()
            _splash = New Form With {.Text = "AutoScreen .NET", .FormBorderStyle = FormBorderStyle.FixedToolWindow, .StartPosition = FormStartPosition.CenterScreen, .ClientSize = New Size(260, 40), .ShowInTaskbar = False}
            _splash.Show()
            Global.AutoScreen.MainForm.GetInstance().MinimizeToTray()
            Application.Run()
        End Sub

        Public Shared ReadOnly Property Forms() As AppHost
            Get
                Return _forms
            End Get
        End Property

        Public ReadOnly Property MainForm() As Global.AutoScreen.MainForm
            Get
                Return Global.AutoScreen.MainForm.GetInstance()
            End Get
        End Property

        Public ReadOnly Property LanguageForm() As LanguageForm
            Get
                Return Global.AutoScreen.My.Forms.LanguageForm
            End Get
        End Property

        Public ReadOnly Property EditorForm() As EditorForm
            Get
                Return Global.AutoScreen.My.Forms.EditorForm
            End Get
        End Property

        Public ReadOnly Property ScreenshotBrowserForm() As ScreenshotBrowserForm
            Get
                Return Global.AutoScreen.My.Forms.ScreenshotBrowserForm
            End Get
        End Property

        Public ReadOnly Property SplashForm() As Form
            Get
                Return _splash
            End Get
        End Property
    End Class
End Namespace
