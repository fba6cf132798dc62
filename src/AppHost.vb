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

        Public Shared Function GetForms() As AppHost
            Return _forms
        End Function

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

        Public ReadOnly Property SettingsForm() As EditorForm
            Get
                Return Global.AutoScreen.My.Forms.EditorForm
            End Get
        End Property

        Public Function GetLanguageForm() As LanguageForm
            Return Global.AutoScreen.My.Forms.LanguageForm
        End Function

        Public Function GetAutoshotForm() As EditorForm
            Return Global.AutoScreen.My.Forms.EditorForm
        End Function

        Public Function GetDialogForm() As EditorForm
            Return Global.AutoScreen.My.Forms.EditorForm
        End Function

        Public Function GetOptionsForm() As ScreenshotBrowserForm
            Return Global.AutoScreen.My.Forms.ScreenshotBrowserForm
        End Function

        Public Function GetSplashForm() As Form
            Return _splash
        End Function

        ''' <summary>
        ''' Short names for the main form (j) and the editor and timed-shot dialog (t, v).
        ''' </summary>
        Friend Class e
            Public Shared Function j() As Global.AutoScreen.MainForm
                Return Global.AutoScreen.MainForm.GetInstance()
            End Function

            Public Shared Function t() As EditorForm
                Return Global.AutoScreen.My.Forms.EditorForm
            End Function

            Public Shared Function v() As EditorForm
                Return Global.AutoScreen.My.Forms.EditorForm
            End Function
        End Class
    End Class
End Namespace
