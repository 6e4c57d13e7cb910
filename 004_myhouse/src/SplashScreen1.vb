Public NotInheritable Partial Class SplashScreen1

    ''' <summary>
    ''' The Version label's design-time text serves as a format string: {0} gets the major and {1}
    ''' the minor version number.
    ''' </summary>
    Private Sub SplashScreen1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' 設定每個標籤的對話方塊文字以符合應用程式的資訊。

        '  應用程式標題
        If My.Application.Info.Title <> "" Then
            ApplicationTitle.Text = My.Application.Info.Title
        Else
            ' GetFileNameWithoutExtension drops the last dot segment, so an assembly named
            ' House.Tools shows House.
            ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        ' 格式化版本資訊，以便使用應用程式的主要、次要與修訂資訊來顯示
        '  這需要為每個特定應用程式指定。

        Version.Text = System.String.Format(Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)

        '  著作權資訊
        Copyright.Text = My.Application.Info.Copyright

    End Sub

End Class
