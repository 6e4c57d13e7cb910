' Downloads a URL's body as text decoded with a caller-named encoding, leaving the request, stream
' and encoding in public fields.
Imports Microsoft.VisualBasic
Imports System.IO
Imports System.Text

Public Class GetWebCpu_v1
    Public Req As Net.WebRequest
    Public ReceiveStream As IO.Stream
    Public encode As System.Text.Encoding
    Public result


    Function GetCont(ByVal url, ByVal myencode)
        Req = Net.WebRequest.Create(url)
        Try
            Dim Res As System.Net.WebResponse = Req.GetResponse
            ReceiveStream = Res.GetResponseStream
            encode = System.Text.Encoding.GetEncoding(myencode)
            Dim sr As New IO.StreamReader(ReceiveStream, encode)
            Dim cont As Object = sr.ReadToEnd
            sr.Close()
            Return cont
        Catch ex As Exception
            ' Any failure here, such as an unknown encoding name, returns Err rather than
            ' throwing.
            Return "Err"
        End Try
    End Function
End Class
