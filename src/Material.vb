''' <summary>
''' Keeps a material's id and name together with a property array that starts as Nothing. Each
''' AddMaterialProperty call grows the array by one slot with ReDim Preserve and stores the new
''' property at the end: the first call gives length 1 and the next gives length 2. ToString shows
''' name 'Glass' with id 3 as "Glass (3)".
''' </summary>
Public Class Material
    Public id As Integer
    Public name As String
    Public props() As mats.MaterialPropery = Nothing

    Sub New(ByVal _id As Integer, ByVal _name As String)
        id = _id
        name = _name
    End Sub

    Public Overrides Function ToString() As String
        Return name & " (" & id.ToString & ")"

    End Function

    Public Function AddMaterialProperty(ByVal nprop As mats.MaterialPropery) As Boolean
        Dim oldlen As Integer = 0

        If Not props Is Nothing Then
            oldlen = props.Length
        End If

        ReDim Preserve props(oldlen)

        props(oldlen) = nprop

    End Function

End Class
