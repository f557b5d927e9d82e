''' <summary>
''' Links a source id to a destination id and holds a cell property array that starts as Nothing.
''' AddCellProperty grows the array by one slot with ReDim Preserve and stores the new property
''' last, so the first call fills index 0. ToString renders source 2 and destination 5 as "2 -&gt;
''' 5".
''' </summary>
Public Class MaterialManagerCell
    Public srcId As Integer
    Public dstId As Integer
    Public props() As mats.CellProperty = Nothing

    Sub New(ByVal src As Integer, ByVal dst As Integer)
        srcId = src
        dstId = dst
    End Sub

    Public Function AddCellProperty(ByVal nprop As mats.CellProperty) As Boolean
        Dim oldlen As Integer = 0

        If Not props Is Nothing Then
            oldlen = props.Length
        End If

        ReDim Preserve props(oldlen)

        props(oldlen) = nprop

    End Function

    Public Overrides Function ToString() As String
        Return srcId.ToString & " -> " & dstId.ToString

    End Function

End Class
