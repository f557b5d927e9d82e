''' <summary>
''' Holds one named string value, and ToString renders it as the name, a tab, then the value.
''' </summary>
Public Class MaterialPropery
    Public name As String
    Public value As String

    Sub New(ByVal _name As String, ByVal _val As String)
        name = _name
        value = _val
    End Sub

    Public Overrides Function ToString() As String
        Return name & vbTab & value
    End Function
End Class
