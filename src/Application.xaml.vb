' Runs the WPF application. Main creates the Application, and InitializeComponent sets the start
' URI and loads the XAML resources. Run then raises Startup, whose handler joins the command-line
' arguments into one string and stores it in AppSettingsModule.CommandLine.
Imports System.Windows

Public Class Application
    Inherits System.Windows.Application

    Private _contentLoaded As Boolean

    Private Sub aoIniciarDaAplicacao(sender As Object, e As StartupEventArgs) Handles MyBase.Startup
        Dim parametro_linha As String = String.Empty
        Dim posicao As Integer = 0
        Try
            ' The loop reads e.Args by index until an index past the end throws, which exits the
            ' loop. For example, the arguments a and b become "a b ".
            Do While (True)
                Try
                    parametro_linha = parametro_linha & e.Args(posicao) & " "
                    posicao += 1
                Catch ex As Exception
                    Exit Do
                End Try
            Loop

            If (parametro_linha <> String.Empty) Then
                AppSettingsModule.CommandLine = parametro_linha
            End If
        Catch ex As Exception
            End
        End Try
    End Sub

    Friend Shadows ReadOnly Property Info() As Global.Microsoft.VisualBasic.ApplicationServices.AssemblyInfo
        Get
            Return New Global.Microsoft.VisualBasic.ApplicationServices.AssemblyInfo(System.Reflection.Assembly.GetExecutingAssembly)
        End Get
    End Property


    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("PresentationBuildTasks", "4.0.0.0")> _
    Public Sub InitializeComponent()
        If _contentLoaded Then
            Return
        End If
        _contentLoaded = True
        Me.StartupUri = New System.Uri(AppLinks.StartupUri, System.UriKind.Relative)
        Dim resourceLocater As System.Uri = New System.Uri(AppLinks.ResourceLocator, System.UriKind.Relative)

        Application.LoadComponent(Me, resourceLocater)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("PresentationBuildTasks", "4.0.0.0"), _
     Global.System.STAThreadAttribute()> _
    Public Shared Sub Main()
        Dim app As New Application
        app.InitializeComponent()
        app.Run()
    End Sub
End Class
