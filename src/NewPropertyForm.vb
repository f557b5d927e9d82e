''' <summary>
''' Collects a new property's name and value from two text boxes. Any text change in either box
''' calls CheckOK, which enables OK only when both boxes hold at least one character.
''' NewPropertyName and NewPropertyValue read and write those boxes directly, so setting them
''' pre-fills the dialog. When the set text differs from the current text, it raises TextChanged,
''' which re-runs the OK check.
''' </summary>
Public Class NewPropertyForm

    ' new property


    Private Sub tbxPropertyName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxPropertyName.TextChanged
        CheckOK()
    End Sub


    Private Sub tbxPropertyValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxPropertyValue.TextChanged
        CheckOK()
    End Sub

    Public Sub CheckOK()
        btnOK.Enabled = ((tbxPropertyValue.Text.Length > 0) And (tbxPropertyName.Text.Length > 0))
    End Sub

    Property NewPropertyName() As String
        Get
            Return tbxPropertyName.Text
        End Get
        Set(ByVal Value As String)
            tbxPropertyName.Text = Value
        End Set
    End Property

    Property NewPropertyValue() As String
        Get
            Return tbxPropertyValue.Text
        End Get
        Set(ByVal Value As String)
            tbxPropertyValue.Text = Value
        End Set
    End Property

End Class
