Namespace My.Resources

    ' The program's own resources: the desktop folder (expanded from the environment) and the
    ' file on it that frmVolume offers to launch.
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Friend ReadOnly Property DesktopPath As String = "%USERPROFILE%\Desktop\"

        Friend ReadOnly Property BoyVol6 As String = "BoyVol6.exe"
    End Module
End Namespace
