''' <summary>
''' List item pairing a hidden value with display text, which ToString returns for ComboBox display.
''' </summary>
Public Class MyChkbItem
    Public text As String
    Public value As String

    Sub New(ByVal v As String, ByVal t As String)
        value = v
        text = t
    End Sub

    Public Overrides Function ToString() As String
        Return text
    End Function
End Class
