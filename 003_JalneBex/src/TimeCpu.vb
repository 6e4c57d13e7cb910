''' <summary>
''' Measures elapsed wall-clock seconds since a start mark that is set on construction and can be
''' reset with setBegin.
''' </summary>
Public Class TimeCpu
    'Front END -----------------------------------------------------------------------
    '外部使用參數，輸入、輸出--------------------------------------------------------

    'Backend -----------------------------------------------------------------------
    '動態宣告區----------------------------------------------------------------------
    Dim BeginTime 'date

    '區域變數宣告區------------------------------------------------------------------
    '主程式開始----------------------------------------------------------------------
    Public Sub New() '開始計時器
       setBegin()
    End Sub
    Public Function setBegin() '開始計時器
         BeginTime = Date.Now()

        Return ""
    End Function
    Public Function getChgTime() '抓取從開始計時->現在的時間秒數
        Dim ChgTime As Object = 0
        Dim d2 As Date, difference As TimeSpan

        d2 = DateTime.Now
        ' BeginTime is untyped, so Ticks is read by late binding; it holds a Date only after
        ' setBegin has run.
        difference = New TimeSpan(d2.Ticks - BeginTime.Ticks)
        ' CInt rounds to the nearest whole second, with halves going to even: 2.5 s gives 2 and
        ' 3.5 s gives 4.
        ChgTime = CInt(difference.TotalSeconds())

        Return ChgTime
    End Function
End Class
