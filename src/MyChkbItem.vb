''' <summary>
''' Holds a value and display text; the list shows the text through ToString.
''' </summary>
Public Class MyChkbItem
    Public text As String
    Public value As String
    Sub New(ByVal v As String, ByVal t As String)
        value = v : text = t
    End Sub
    Overrides Function ToString() As String
        Return text
    End Function
End Class
