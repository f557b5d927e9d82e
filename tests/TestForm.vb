Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A Form1 that reads and saves its two files in a temporary folder of its own in place of the
''' program's folder, and clicks its buttons as a user would, answering the dialogs they open.
''' </summary>
Public Class TestForm
    Inherits mats.Form1

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Public ReadOnly Messages As New List(Of String)

    Public Sub New(defineText As String, settingsText As String)
        Directory.CreateDirectory(Folder)
        File.WriteAllText(Path.Combine(Folder, "materialManagerDefine.con"), defineText)
        File.WriteAllText(Path.Combine(Folder, "materialManagerSettings.con"), settingsText)
        ' What ReadMaterialFiles does at start, with this folder in place of Application.StartupPath.
        SetPath("matDefPath", Folder & "\materialManagerDefine.con")
        SetPath("matSetnPath", Folder & "\materialManagerSettings.con")
        ReadMaterialDefines()
        ReadMaterialSettings()
    End Sub

    Public Sub SetPath(field As String, value As String)
        GetType(mats.Form1).GetField(field, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Me, value)
    End Sub

    Protected Overloads Overrides Sub Dispose(disposing As Boolean)
        MyBase.Dispose(disposing)
        If disposing Then Directory.Delete(Folder, True)
    End Sub

    Public Function Saved(name As String) As String
        Return File.ReadAllText(Path.Combine(Folder, name)).Replace(vbCr, "")
    End Function

    ''' <summary>
    ''' Clicks b. A New Property dialog that the click opens is handed to answer, which closes it;
    ''' a message box is closed and its text kept in Messages.
    ''' </summary>
    Public Sub Press(b As Button, Optional answer As Action(Of mats.NewPropertyForm) = Nothing)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim d As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(o) o IsNot Me AndAlso o.Visible)
                               If d Is Nothing Then Exit Sub
                               t.Stop()
                               If TypeOf d Is mats.NewPropertyForm Then
                                   answer(d)
                               Else
                                   Messages.Add(d.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(d))
                                   d.Close()
                               End If
                           End Sub
        t.Start()
        InvokeOnClick(b, EventArgs.Empty)
        t.Dispose()
    End Sub
End Class
