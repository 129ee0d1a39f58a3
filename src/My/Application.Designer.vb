Option Strict Off
Option Explicit On

Namespace My

    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        ' The main window is created first and handed to SharedState.MainWindow. Given a class
        ' name (and its constructor's arguments), the start opens that screen instead.
        Protected Overrides Sub OnCreateMainForm()
            Global.App.SharedState.MainWindow = Global.My.Forms.PlayerForm
            Me.MainForm = Global.App.SharedState.MainWindow
            If Me.CommandLineArgs.Count = 0 Then Return
            Dim args As Object() = Me.CommandLineArgs.Skip(1).Select(Function(a) If(IsNumeric(a), CObj(CInt(a)), a)).ToArray()
            Me.MainForm = Global.System.Activator.CreateInstance(Global.System.Type.GetType(Me.CommandLineArgs(0), True),
                Global.System.Reflection.BindingFlags.Public Or Global.System.Reflection.BindingFlags.Instance Or
                Global.System.Reflection.BindingFlags.CreateInstance Or Global.System.Reflection.BindingFlags.OptionalParamBinding,
                Nothing, args, Nothing)
        End Sub
    End Class

End Namespace
