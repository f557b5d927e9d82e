Public Class CellPropsrControl
    Inherits System.Windows.Forms.UserControl
    ''' <summary>
    ''' Each constructor sets only one of these; the parameterless one leaves both Nothing, so edits
    ''' are stored nowhere.
    ''' </summary>
    Public cellProp As CellProperty = Nothing
    Public matProp As MaterialPropery = Nothing 'ставлю свойство либо тут, либо там
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public Sub New(ByVal owner As CellProperty)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        cellProp = owner
        lblName.Text = owner.name
        Me.tbxValue.Text = owner.value

    End Sub
    Public Sub New(ByVal owner As MaterialPropery)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        matProp = owner
        lblName.Text = owner.name
        Me.tbxValue.Text = owner.value

    End Sub

    ''' <summary>
    ''' Fires on every keystroke, and once when a constructor fills the box, writing the raw text
    ''' back.
    ''' </summary>
    Private Sub tbxValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxValue.TextChanged
        If cellProp IsNot Nothing Then
            cellProp.value = tbxValue.Text
        End If
        If matProp IsNot Nothing Then
            matProp.value = tbxValue.Text
        End If
    End Sub
End Class
