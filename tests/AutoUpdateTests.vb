Imports System.Reflection

''' <summary>AutoUpdate's install step (Form_AU.runUpdFile, run after the download).</summary>
<Collection("program")>
Public Class AutoUpdateTests

    <Fact>
    Public Sub DownloadedZipIsExtractedAndItsFilesAndFoldersCopiedOverTheProgram()
        IO.Directory.CreateDirectory("update")
        ' The ZipFile constructor would open an existing file and add to it, so the old zip is
        ' deleted first.
        IO.File.Delete("update/myhouse_9.9.9.zip")
        Using zip As New Ionic.Zip.ZipFile("update/myhouse_9.9.9.zip")
            ' The entries sit under myhouse/, the name that exeStr is set to below.
            zip.AddEntry("myhouse/au_test.txt", "new file")
            zip.AddEntry("myhouse/au_sub/b.txt", "new folder")
            zip.Save()
        End Using
        ' An older au_test.txt is put in place to show that the copy overwrites existing files.
        IO.File.WriteAllText("au_test.txt", "old file")
        Dim msgs As List(Of String) = Nothing
        Try
            msgs = Shown(Sub()
                              Dim au As New AutoUpdate.Form_AU
                              For Each field In {"exeStr", "webRs"}
                                  ' exeStr and webRs are private, so reflection sets them to
                                  ' "myhouse" and "9.9.9" to match the zip's name
                                  ' myhouse_9.9.9.zip.
                                  au.GetType().GetField(field, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(au, If(field = "exeStr", "myhouse", "9.9.9"))
                              Next
                              au.GetType().GetMethod("runUpdFile", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(au, Nothing)
                              Assert.Equal(100, au.ProgressBar_total.Value)
                              Assert.True(au.Button_exit.Enabled)
                              au.Dispose()
                          End Sub)
            ' The completion message is the only one shown.
            Assert.Equal({"更新完畢!"}, msgs)
            Assert.Equal("new file", IO.File.ReadAllText("au_test.txt"))
            Assert.Equal("new folder", IO.File.ReadAllText("au_sub/b.txt"))
        Finally
            ' These are removed even when an assertion fails, so other tests in the folder don't
            ' see them.
            IO.File.Delete("au_test.txt")
            If IO.Directory.Exists("au_sub") Then IO.Directory.Delete("au_sub", True)
        End Try
    End Sub

    <Fact>
    Public Sub MissingProgramStopsTheUpdateAtItsMessage()
        ' Form_AU looks for myhouse.exe in Application.StartupPath, here the test runner's folder,
        ' which holds none; the server has no update to offer.
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "myhouse_web_au")
        IO.Directory.CreateDirectory(IO.Path.Combine(folder, "update"))
        ' The host serves from a folder whose update directory is empty.
        StartWebHost(folder)
        Dim timerOn = True
        Dim msgs = Shown(Sub()
                             Dim au As New AutoUpdate.Form_AU
                             au.Show()
                             ' Read after Show while the form still exists: the update timer must
                             ' be off once the missing-program message has been shown.
                             timerOn = au.Timer1.Enabled
                             au.Dispose()
                         End Sub)
        StopWebHost()
        ' Exactly one message is shown, and it names myhouse.exe.
        Assert.Contains("myhouse.exe", msgs.Single())
        Assert.False(timerOn)
    End Sub
End Class
