Imports System.Net
Imports System.IO
Public Class Form_AU
    ''' <summary>
    ''' The only download client; Load never starts it, and the Timer1 tick, through myFileTran,
    ''' does, and its completion event drives extraction.
    ''' </summary>
    Private WithEvents fileCpu As New WebClient
    Dim address As String
    ''' <summary>
    ''' Relative to the process's current directory, not Application.StartupPath, which RunExeStr
    ''' uses.
    ''' </summary>
    Dim savePath As String = "./update/"
    Dim updateHost As String = "http://"
    Dim webRs, exeStr, tarVer, RunExeStr As String
    ''' <summary>
    ''' Stays 0 unless Load finds the server version is newer; Timer1_Tick reads it to choose
    ''' between downloading and closing.
    ''' </summary>
    Dim Tick_flag = 0
    Private Sub Form_AU_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        If Not My.Computer.Network.IsAvailable Then
            ''網路不通
            MsgBox("無法進行更新,請確認網路連線是否正常!")
            Me.Close()
            Return
        End If
        updateHost = updateHost & oIniInfo.GetIniValue("DATA", "HOST")
        exeStr = oIniInfo.GetIniValue("DATA", "TARPROG")
        RunExeStr = Application.StartupPath & "\" & exeStr & ".exe"
        Dim strRequest As String = updateHost & oIniInfo.GetIniValue("DATA", "WEBPARAM") & ".php"
        ''-------------------------------------------------------------------
        ''我要更新的執行檔版本
        tarVer = ""
        Try
            ' The local version comes from the target executable's file version; a missing file
            ' shows the error and closes the form.
            tarVer = FileVersionInfo.GetVersionInfo(RunExeStr).FileVersion.ToString
        Catch ex As Exception
            MsgBox(ex.Message)
            Me.Close()
            Return
        End Try
        ''-------------------------------------------------------------------
        ''get websit cpu version
        Dim Gp = New GetWebCpu_v1
        ' webRs is kept because it also names the zip to download and extract.
        webRs = Gp.GetCont(strRequest, "utf-8")
        '-------------------------------------------------------------------
        ' Compared as versions where the server's answer is one (1.10 is newer than 1.9).
        Dim webVer As Version = Nothing
        ' The update is skipped when the answer is blank, or parses as a version no newer than the
        ' local one. For example, "1.10" against a local 1.9 proceeds. A non-blank answer that
        ' does not parse as a version still proceeds.
        If Not (Trim(webRs) = "" OrElse (Version.TryParse(webRs, webVer) AndAlso webVer <= New Version(tarVer))) Then
            Dim dNews = ChkNews(UCase(exeStr))
            ' ChkNews returning "-1" ends the whole process, not just this form.
            If dNews = "-1" Then
                MsgBox("線上通知讀取錯誤,中止程式")
                End
            End If
            WebBrowser1.DocumentText = dNews
            Tick_flag = 1
        End If
        '-------------------------------------------------------------------
        Timer1.Enabled = True
        ' Work is deferred to the first tick so Load can finish and the form can show before
        ' downloading or closing.
        Timer1.Start()
    End Sub
    Private Function myFileTran()
        ' With TARPROG "App" and an answer of "1.2", the zip is saved as ./update/App_1.2.zip. The
        ' same relative path is appended to updateHost for the URL.
        Dim zipPath As String = savePath & exeStr & "_" & webRs & ".zip"
        address = updateHost & zipPath
        ' Returns at once; progress and completion arrive through the fileCpu event handlers.
        fileCpu.DownloadFileAsync(New Uri(address), zipPath)
        Return ""
    End Function
    Private Function openExe(ByVal tarExe)
        Dim newExe As New Process()
        newExe.StartInfo.FileName = tarExe
        ' The started program receives "/update_done" as its only argument, then this form closes.
        newExe.StartInfo.Arguments = "/update_done"

        newExe.Start()
        Try
            Me.Close()
        Catch ex As Exception
            Tdebug_show(ex.Message)
        End Try
        Return ""
    End Function
    Private Function runUpdFile_test()
        Dim FS
        FS = CreateObject("Scripting.FileSystemObject")
        Try
            MyDelay(800)
            FS.Copyfile(savePath & exeStr & "/*.*", "./")
            MsgBox("okok")
        Catch ex As Exception
            myShowErr(ex)
            MsgBox(ex.Message)
            Me.Close()
            Return ""
        End Try
        FS = Nothing
    End Function
    Private Function runUpdFile()
        Dim FS As Object
        FS = CreateObject("Scripting.FileSystemObject")
        Dim zipPath As String = savePath & exeStr & "_" & webRs & ".zip"
        If IO.Directory.Exists(savePath & exeStr) Then
            ' Removing the previous extraction keeps leftover files from an older package out of
            ' the copy step.
            FS.DeleteFolder(savePath & exeStr)
        End If
        Try
            MyDelay(1000)
            Label_runing.Text = "解壓縮更新檔...."
            Using zip As Ionic.Zip.ZipFile = Ionic.Zip.ZipFile.Read(zipPath)
                Dim ze As Ionic.Zip.ZipEntry
                For Each ze In zip
                    ' Entries are extracted under savePath. The copy step then reads savePath &
                    ' exeStr, so the archive's files are expected inside a folder named after
                    ' TARPROG.
                    ze.Extract(savePath, Ionic.Zip.ExtractExistingFileAction.OverwriteSilently)
                Next
            End Using
            ProgressBar_total.Value = 66
            ProgressBar_run.Value = 0
            Label_ProgressBar_run.Text = 0 & " %"
            MyDelay(300)
            ProgressBar_run.Value = 100
            Label_ProgressBar_run.Text = 100 & " %"
        Catch ex As Exception
            myShowErr(ex)
            Me.Close()
            Return ""
        End Try
        MyDelay(400)
        Label_runing.Text = "檔案更新...."
        Try
            MyDelay(800)
            ' Subfolders are copied only when present, and loose files are copied afterward.
            If IO.Directory.GetDirectories(savePath & exeStr).Length > 0 Then
                FS.CopyFolder(savePath & exeStr & "/*.*", "./")
            End If
            FS.Copyfile(savePath & exeStr & "/*.*", "./")
        Catch ex As Exception
            myShowErr(ex)
            MsgBox(ex.Message)
            Me.Close()
            Return ""
        End Try
        FS = Nothing
        ' The total bar moves 33 after download, 66 after extraction and 100 after copying.
        ProgressBar_total.Value = 100
        MyDelay(800)
        ' Exit is enabled only here, after a full success; every failure path closes the form
        ' instead.
        Button_exit.Enabled = True
        MsgBox("更新完畢!")
        Label_runing.Text = "更新完畢"
        Button_exit.Focus()
        Return ""
    End Function
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' Stopped first so the work runs only once.
        Timer1.Enabled = False
        Timer1.Stop()
        ''-------------------------------------------------------------------
        If Tick_flag = 1 Then
            myFileTran()
        Else
            MsgBox("目前已是最新版本...")
            Me.Close()
        End If
    End Sub
    Private Sub DownloadProgressChanged(ByVal sender As System.Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles fileCpu.DownloadProgressChanged
        Label_runing.Text = "下載更新檔......." & "(" & e.BytesReceived & " Byte)"
        ProgressBar_run.Value = e.ProgressPercentage
        Label_ProgressBar_run.Text = e.ProgressPercentage & " %"
    End Sub
    Private Sub DownloadFileCompleted(ByVal sender As _
            System.Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) _
            Handles fileCpu.DownloadFileCompleted

        ' 還原 WebClient 的可用性
        fileCpu.Dispose()
        ' The client is released after its single download.
        fileCpu = Nothing

        If e.Cancelled Then
            ' 處理使用者取消下載作業的情況。
            MsgBox("使用者中斷了下載作業！")
        ElseIf Not IsNothing(e.Error) Then
            ' 以其他條件例行處理例外狀況
            Using SW As StreamWriter = File.CreateText("./au_err.txt")
                ' The log is overwritten each time with the time, the requested URL and the full
                ' exception, and then the program ends.
                SW.WriteLine(Now())
                SW.WriteLine(address)
                SW.WriteLine(e.Error)
                SW.Close()
            End Using
            MsgBox("下載失敗！" & e.Error.Message)
            End
        Else
            ' 顯示下載的結果：
            ProgressBar_total.Value = 33
            ''下載完成進行動作
            runUpdFile()
        End If
    End Sub
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Runs extraction and copying on a zip already on disk, named from the current webRs,
        ' without downloading.
        runUpdFile()
    End Sub
    Public Function myShowErr(ByVal e)

        Dim errTxt As String = ""
        errTxt = errTxt & e.Message

        ' The stack trace follows the message directly, with no separator.
        errTxt = errTxt & e.StackTrace.ToString()
        MsgBox(errTxt)
        Return ""
    End Function
    Private Sub Button_exit_Click(sender As System.Object, e As System.EventArgs) Handles Button_exit.Click
        Me.Close()
    End Sub
End Class
