Imports JalneBex.Module1

Public Class _SMS_CPU
    Private SmsWebObj As Object = New GetWebCpu_v1
    Private SmsId, SmsPwd, ChrSet As Object
  Public RS As Object,MOB As String,MSG As String,UB As String
    ''' <summary>
    ''' RS becomes True only when both ID and PWD are non-empty; otherwise SmsId and SmsPwd stay
    ''' Nothing.
    ''' </summary>
    Sub New(ID, PWD)
        ChrSet = "utf-8" 
        RS = False
        UB = ""

        If ID<>"" AndAlso PWD<>"" then
        SmsId = ID.trim
        SmsPWD = PelratecUtil.my_cod64V3(PWD.Trim, "")
        RS = True
        end if
End sub

  Function Send(cmd)
     dim res = "Err",VbLang = Val(_MyConfig.get_config("LANG", ""))
  ' {0} is the command, {1} the ID, {2} the encoded password, {3} the language and {4} the host
  ' from _MY_HOUSE_URL.
  dim UrlG As String = "http://{4}/API_SMS.php?cmd={0}&smsi={1}&smsp={2}&VbLang={3}"
  dim GArg() As Object = {cmd,SmsId,SmsPwd,VbLang,_MY_HOUSE_URL}
  dim UrlSend = String.Format(UrlG,GArg)
  ' Only SendSms appends the mobile, the UTF-8 URL-encoded message and UB as smsdate; other
  ' commands send the base query.
  Select Case cmd
      Case "SendSms"
      UrlSend &= "&smsmob=" & MOB
      UrlSend &= "&smsmsg=" & Web.HttpUtility.UrlEncode(MSG,System.Text.Encoding.UTF8)
      UrlSend &= "&smsdate=" & UB
      Case Else
  End Select
  ' The logged URL hides the password by replacing the smsp value with ***.
  Tdebug_show(Replace(CStr(UrlSend), "&smsp=" & CStr(SmsPwd) & "&", "&smsp=***&"))
  Res = SmsWebObj.GetCont(UrlSend,ChrSet)
  Return Res      
  End function
End Class
