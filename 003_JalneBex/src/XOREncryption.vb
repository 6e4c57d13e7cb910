Public Class XOREncryption
    Dim MyKey
    Dim KeyPhraseLength

    Sub New(ByVal KeyStr)
        MyKey = KeyStr
        KeyPhraseLength = Len(KeyStr)
    End Sub

    '動作前先動態宣告

    Public Function TurnEncode(ByVal FormCode As String) As String
        Dim Encode As String
        Encode = ""
        Dim i As Integer, Codelength As Integer, nowKeyNum As Integer
        Dim NowKey As Object = ""
        Dim Task_str As String

        Codelength = Len(Trim(FormCode))
        '計算字串長度
        For i = 1 To Codelength
            nowKeyNum = i Mod KeyPhraseLength
            '尋找要用碼表中的哪一組密碼
            NowKey = Asc(MyKey(nowKeyNum))
            '取得代碼
            Task_str = Mid(Trim(FormCode), i, 1)
            Encode = Encode & StringEnDeCodecn(Task_str, NowKey)
            '呼叫加密機
        Next i
        Return Encode

    End Function

    Public Function TurnUncode(ByVal FormCode As String) As String
        '這一般最好先定義數值，才會知道是要整數還是長整數 解決BUG的機率才會比較高
        Dim encode As String = ""
        Dim i As Integer, Codelength As Integer, nowKeyNum As Integer
        Dim NowKey As Object = ""
        Dim Task_str As String

        Codelength = Len(FormCode)
        For i = 1 To Codelength
            nowKeyNum = i Mod KeyPhraseLength
            '尋找要用碼表中的哪一組密碼
            NowKey = Asc(MyKey(nowKeyNum))
            '取得代碼
            Task_str = Mid(Trim(FormCode), i, 1)
            encode = encode & StringEnDeCodecn(Task_str, NowKey)
            '呼叫加密機
        Next i
        Return encode
    End Function

    Private Function StringEnDeCodecn(ByVal strSource As String, ByVal NowKey As String) As String
        'xor可直接無人無鑰匙解密
        'sKey 鑰匙不可以為0
        '返回解碼後的strsource
        Dim asccc As Long
        Dim chars As String
        '讀取時要加密的東西
        Dim LenStr As Integer, timeCnt As Integer

        StringEnDeCodecn = ""

        LenStr = Len(strSource)
        For timeCnt = 1 To LenStr '迴圈 開始加密字元藉由ASCMID 擷取一個字元
            chars = Mid(strSource, timeCnt, 1)
            'CHARS 一個字元 一個字元加密
            asccc = Asc(chars)
            'ASCC 一個字元 一個字元 ASC 返回值並轉為ASCII 方便加密
            asccc = asccc Xor NowKey
            'ASCC 一個字元 和STRKEY 就是將你的字元跟密碼做XOR動作 然後得到密碼
            chars = Chr(asccc)
            '將asccc這個隨機ascIIde 值轉換為可見的字元 說穿了就是我們常見的字元 只要有ASCC數值 即可以CHR函數給他轉換 相同的 定然會有字元轉換成ANSCII值 
            StringEnDeCodecn = StringEnDeCodecn & chars
            'RTN=回傳 字元 意味著 將我們所加密的資料傳到函數之後返還你你所加密的字元
            If StringEnDeCodecn = "?" Then
                StringEnDeCodecn = ""
                'RTN=回傳 字元
                asccc = Asc(chars)
                'ASCC 一個字元 一個字元 ASC 返回值並轉為ASCII 方便加密
                StringEnDeCodecn = StringEnDeCodecn & Chr(asccc)
                'RTN=回傳 字元 意味著 將我們所加密的資料傳到函數之後返還你你所加密的字元
            End If
        Next timeCnt
    End Function
End Class
