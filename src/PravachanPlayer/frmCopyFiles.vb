' Copies one file with the Win32 CopyFileEx call while showing per-file and batch progress. The
' constructor takes the source and target paths, plus this file's zero-based position and the
' batch size. The Shown event runs the copy synchronously, and the progress callback updates the
' bars and pumps messages. The stop button sets SharedState.IsBusy; the callback then cancels the
' copy, and verification skips its prompt. After the copy, the target's read-only attribute is
' cleared and its size is compared with the source.
Imports System.IO
Imports App

Namespace PravachanPlayer
Public Class frmCopyFiles
    Private sourceFile As String = ""
    Private targetFile As String = ""
    Dim fileIndex As Integer = 0
    Dim fileCount As Integer = 0


    Sub New(ByVal sorceFileNM1 As String, ByVal targerFileNM1 As String, ByVal prog2 As Integer, ByVal prog3 As Integer)
        fileIndex = prog2
        fileCount = prog3

        sourceFile = sorceFileNM1
        targetFile = targerFileNM1

        ' This call is required by the designer.
        InitializeComponent()
    End Sub


    Private Declare Auto Function CopyFileEx Lib "kernel32.dll" Alias "CopyFileEx" (ByVal lpExistingFileName As String, ByVal lpNewFileName As String, ByVal lpProgressRoutine As CopyProgressCallback, ByVal lpData As Integer, ByVal pbCancel As Integer, ByVal dwCopyFlags As Integer) As Integer

    Private Delegate Function CopyProgressCallback(ByVal totalFileSize As Long,
                                                  ByVal totalBytesTransferred As Long,
                                                  ByVal streamSize As Long,
                                                  ByVal streamBytesTransferred As Long,
                                                  ByVal dwStreamNumber As Integer,
                                                  ByVal dwCallbackReason As Integer,
                                                  ByVal hSourceFile As Integer,
                                                  ByVal hDestinationFile As Integer,
                                                  ByVal lpData As Integer) As Integer

    ''' <summary>
    ''' CopyFileEx calls this as data is written. Returning 1 asks it to cancel; otherwise the
    ''' function returns 0, which lets the copy continue.
    ''' </summary>
    Private Function CallBackFunction(ByVal totalFileSize As Long,
                                     ByVal totalBytesTransferred As Long,
                                     ByVal streamSize As Long,
                                     ByVal streamBytesTransferred As Long,
                                     ByVal dwStreamNumber As Integer,
                                     ByVal dwCallbackReason As Integer,
                                     ByVal hSourceFile As Integer,
                                     ByVal hDestinationFile As Integer,
                                     ByVal lpData As Integer) As Integer
        ' The guard skips empty files and so avoids dividing by zero; 250 of 1000 bytes gives 25.
        If totalFileSize > 0 Then FileProgressBar.Value = Convert.ToInt32((totalBytesTransferred / totalFileSize) * 100)

        MessageButton.Text = "Copying File " & (fileIndex + 1).ToString() & " of " & (fileCount).ToString()
        ' The batch bar counts only finished files, so index 2 of 5 shows 40 while the third file
        ' copies.
        BatchProgressBar.Value = (fileIndex / fileCount) * 100

        Me.Text = "Copying... " & Path.GetFileName(sourceFile) & " " & FileProgressBar.Value & "%"
        ' The copy runs on the UI thread, so pumping messages here lets a stop click be handled
        ' mid-copy.
        System.Windows.Forms.Application.DoEvents()
        If SharedState.IsBusy = True Then Return 1
    End Function

    Private Sub frmCopyFiles_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim Procedure As New CopyProgressCallback(AddressOf CallBackFunction)

        ' This blocks until the copy ends or is cancelled. Its result is ignored; VerifyCopiedFile
        ' judges the outcome instead.
        CopyFileEx(sourceFile, _
                   targetFile, _
                   Procedure, _
                   Nothing, _
                   Nothing, _
                   Nothing)
        ' A copy keeps the source's attributes, so read-only is cleared here.
        SetFileReadWrite(targetFile)
        VerifyCopiedFile()
        Me.Close()
    End Sub

    Private Sub SetFileReadWrite(ByVal filePath As String)
        If Not File.Exists(filePath) Then
            Exit Sub
        End If
        Dim fileInfo As New FileInfo(filePath)
        If fileInfo.IsReadOnly Then fileInfo.IsReadOnly = False
    End Sub


    Private Sub VerifyCopiedFile()
        If File.Exists(targetFile) = True Then
            Dim fiSource As New FileInfo(sourceFile)
            Dim fiTarget As New FileInfo(targetFile)
            ' A size mismatch is fatal: End terminates the whole application, not just this form.
            If fiSource.Length <> fiTarget.Length Then
                ' file size not same
                MsgBox("Copy Failed." & vbCrLf & vbCrLf & "Copy Source File """ & sourceFile & """ to a File """ & targetFile & """ Failed.", MsgBoxStyle.Critical, "Copy Error")
                End
            End If
        Else
            ' A missing target after a user stop is expected, so no prompt is shown; otherwise
            ' answering No ends the application.
            If SharedState.IsBusy = False Then
                If MsgBox("Copy Failed." & vbCrLf & vbCrLf & "Copy Source File """ & sourceFile & """ to a File """ & targetFile & """ Failed." & vbCrLf & vbCrLf & "Do you want to continue?", MsgBoxStyle.YesNo, "Copy Error") = MsgBoxResult.No Then
                    End
                End If
            End If
        End If
    End Sub

    Private Sub frmCopyFiles_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub btnStopCopy_Click(sender As System.Object, e As System.EventArgs) Handles StopCopyButton.Click
        Dim ret As MsgBoxResult = MsgBox("Do you want to stop copying?", MsgBoxStyle.YesNo, Nothing)
        If ret = MsgBoxResult.No Then
            Exit Sub
        End If
        ' Nothing here resets this shared flag, so it stays set for later callbacks and checks.
        SharedState.IsBusy = True
        Me.Close()
    End Sub
End Class
End Namespace
