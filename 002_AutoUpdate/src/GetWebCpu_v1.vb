' Fetches a URL and returns its body as text, decoded with the encoding the caller names. The
' request, stream and encoding stay in public fields after the call, and any failure inside the
' Try returns the string "Err".
Imports System.Net
Imports System.Text
Imports System.IO
Public Class GetWebCpu_v1
    Public Req As WebRequest
    Public ReceiveStream As Stream
    Public encode As Encoding
    Public result
    Public Function GetCont(ByVal url, ByVal myencode)
        ' This line is outside the Try, so an exception from creating the request reaches the
        ' caller instead of returning "Err".
        Req = WebRequest.Create(url)
        Try
            Dim reply As WebResponse = Req.GetResponse()
            ReceiveStream = reply.GetResponseStream()
            encode = System.Text.Encoding.GetEncoding(myencode)
            Dim sr As StreamReader = New StreamReader(ReceiveStream, encode)
            Dim strHTML As Object = sr.ReadToEnd()
            sr.Close()
            Return strHTML
        Catch ex As Exception
            Return "Err"
        End Try
    End Function
End Class
