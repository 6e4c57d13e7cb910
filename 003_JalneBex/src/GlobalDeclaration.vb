''' <summary>
''' Debug helpers that report where they were called from, plus accessors for the project's resource
''' manager and settings. Both helpers take the caller's frame from the fourth line of
''' Environment.StackTrace. myMsgbox then shows that frame and the message in a dialog, while
''' Tdebug_show writes the frame and the formatted arguments to the console. The resource module
''' builds its ResourceManager on first use and keeps it, and My.Settings hands out the single
''' synchronized MySettings instance.
''' </summary>
Public Module Module1
    Public Function myMsgbox(ByVal msg)
        ' Element 3 relies on the trace listing the two stack-trace getter frames and this
        ' function before the caller. Calling this through another helper would shift the reported
        ' frame.
        Dim CallerSF = Environment.StackTrace.Split(vbLf)
        Dim msgbox_str As Object = "呼叫處:" & CallerSF(3)

        msgbox_str = msgbox_str & (vbCrLf & "msg:" & msg)
        MsgBox(msgbox_str)
        ' Always returns an empty string, and because the function is declared without a type,
        ' callers receive it as an Object.
        Return ""
        '結束-----------------------------------------------------------------------
    End Function
    Public Function Tdebug_show(ByVal ParamArray list() As Object)
        Dim CallerSF = Environment.StackTrace.Split(vbLf)
        Dim iCnt As Integer
        Dim sCallStr As Object
        Dim oEnvArr() As Object

        Console.WriteLine("呼叫處:" & CallerSF(3))

        sCallStr = ""
        ' ReDim sets the upper bound, so the array has one more slot than there are arguments; the
        ' extra slot stays Nothing, and no placeholder refers to it.
        ReDim oEnvArr(list.Length)

        For iCnt = 0 To list.Length - 1
            oEnvArr(iCnt) = list(iCnt)

            ' Builds one placeholder per argument, so three arguments give "{0},{1},{2},".
            sCallStr = sCallStr & ("{" & iCnt & "},")
        Next

        ' Drops the trailing comma; Math.Max keeps the length at zero when no arguments were
        ' passed, so the format string is then empty.
        sCallStr = Mid(sCallStr, 1, Math.Max(Len(sCallStr) - 1, 0))
        ' oEnvArr is an Object array, so it binds to the params overload and each argument fills
        ' its placeholder: Tdebug_show(5, "a") prints "5,a".
        Console.WriteLine(sCallStr, oEnvArr)
        Return ""
    End Function
End Module

Namespace My.Resources
    '''<summary>
    '''  用於查詢當地語系化字串等的強型別資源類別。
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  傳回這個類別使用的快取的 ResourceManager 執行個體。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    ' Created only on first access and reused after that; it reads the
                    ' JalneBex.Resources resources embedded in this assembly.
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("JalneBex.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  覆寫目前執行緒的 CurrentUICulture 屬性，對象是所有
        '''  使用這個強型別資源類別的資源查閱。
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                ' Only stored here; nothing in this module reads it back except the getter.
                resourceCulture = value
            End Set
        End Property
    End Module
End Namespace

Namespace My
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        ''' <summary>
        ''' Synchronized wraps the one instance created when the class is first used, so every
        ''' caller of Default shares it.
        ''' </summary>
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property
    End Class

End Namespace

Namespace My
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.JalneBex.My.MySettings
            Get
                ' Lets code reach the shared settings instance through My.Settings.
                Return Global.JalneBex.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
