' Loads two plain-text configuration files from the application's startup folder into list boxes.
' The user can browse and filter materials and cells, where a cell pairs a source material with a
' destination material. Materials and cells both carry properties the user can extend, and both
' files can be written back. lbxMasterMatList and lbxMasterCellList hold every parsed object,
' while lbxMaterialsSrc, lbxMaterialsDst and lbxCells show filtered views of those same objects.
' Selecting a cell drives the two material selections and the reverse, and the dontCompare and
' supressDstSelected flags keep these handlers from feeding back into each other. Saving rewrites
' each file from the master lists, never from the filtered views.
Imports System.IO
Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Builds both file paths from the executable's folder. The readers and both save buttons use
    ''' these fields, so this must run before any of them. Defines are read before settings so the
    ''' material lists exist when the views are refreshed.
    ''' </summary>
    Private Sub ReadMaterialFiles(ByVal sender As System.Object, ByVal e As System.EventArgs)

        homedir = System.Windows.Forms.Application.StartupPath
        matDefPath = homedir & "\materialManagerDefine.con"
        matSetnPath = homedir & "\materialManagerSettings.con"

        ReadMaterialDefines()
        ReadMaterialSettings()
    End Sub
    Dim homedir As String
    Dim matDefPath As String
    Dim matSetnPath As String
    ''' <summary>
    ''' While True, Compare returns at once. lbxCells_SelectedIndexChanged sets it while changing
    ''' the material selections, so those changes do not reselect a cell.
    ''' </summary>
    Dim dontCompare As Boolean = False

    ''' <summary>
    ''' Parses the settings file: a free-form header, then blocks that start with
    ''' "MaterialManager.createCell src dst", each followed by "MaterialManager.&lt;name&gt;
    ''' &lt;value&gt;" property lines. Each block becomes a MaterialManagerCell in
    ''' lbxMasterCellList, and lbxCells is then refilled with all of them. After the header, lines
    ''' that start with neither prefix are skipped.
    ''' </summary>
    Public Sub ReadMaterialSettings()
        Dim file As New System.IO.FileInfo(matSetnPath)
        lbxMasterCellList.Items.Clear()
        lbxCells.Items.Clear() ' clear the list of cells that will be managed by the next window down

        Dim objReader As StreamReader
        ' FileInfo.OpenText throws if the file does not exist; no handler here catches it.
        objReader = file.OpenText()
        Dim EOF As Boolean = False
        Dim headerFinished As Boolean = False
        Dim currentLine As String
        Dim currentCell As MaterialManagerCell
        tbxHeader.Text = ""
        Do Until EOF = True
            currentLine = objReader.ReadLine() ' startup("scripts/gameplay.cs");
            ' header parsing:
            If headerFinished = False Then
                ' Everything before the first createCell line is kept verbatim in tbxHeader and
                ' written back ahead of the cells on save. When this loop ends, currentLine
                ' already holds that first createCell line (Nothing when there is none), so it
                ' is parsed in this same pass without another ReadLine.
                Do While (currentLine IsNot Nothing AndAlso currentLine.StartsWith("MaterialManager.createCell") = False)
                    tbxHeader.AppendText(currentLine & vbCrLf)
                    currentLine = objReader.ReadLine()
                Loop
                headerFinished = True
            End If
            ' currentLine is Nothing here only when the file ended inside the header or after a
            ' cell.
            EOF = (currentLine Is Nothing)
            If EOF = False Then
                ' check for cell header line:
                If currentLine.StartsWith("MaterialManager.createCell") = True Then
                    ' MaterialManager.createCell 2 4
                    ' create a material:
                    While True
                        Dim srcId, dstId As Integer
                        ' "MaterialManager.createCell 2 4" splits into three parts, giving srcId 2
                        ' and dstId 4. Parts are split on single spaces, so a doubled space yields
                        ' an empty part that CInt cannot convert.
                        Dim splitIds() As String = Split(currentLine, " ")
                        srcId = CInt(splitIds(1))
                        dstId = CInt(splitIds(2))
                        currentCell = New MaterialManagerCell(srcId, dstId)
                        lbxMasterCellList.Items.Add(currentCell)
                        ' read it's properties
                        ' note: readMaterialDefine looks for active and count statements first. this doesn't old these values and so they are instead accepted in any order and only once.
                        currentLine = objReader.ReadLine()
                        ' Exit Do leaves the outer loop as well, so the file is closed with this
                        ' last cell kept and no properties on it.
                        If currentLine Is Nothing Then Exit Do
                        If currentLine.StartsWith("MaterialManager.createCell") = True Then
                            ' there are no properties
                            ' carry on so we exit this loop and hit the code that creates a new cell:
                            Continue While
                        End If
                        ' Only lines with the MaterialManager prefix count as properties. The
                        ' first other line ends the cell, and unless it is a createCell line, Exit
                        ' While returns to the outer loop, whose next ReadLine discards that line.
                        While (currentLine.StartsWith("MaterialManager") = True And currentLine.StartsWith("MaterialManager.createCell") = False)
                            ' current line might be a material property line, or might be the start of a new cell.
                            ' check for end of file too.. remember that we need to process the current line before we know if the file will end or not, not now(ie before we call read line then check for EOF)
                            Dim propName, propValue As String
                            ' 16 is the length of "MaterialManager.", so
                            ' "MaterialManager.damageMod 1" leaves "damageMod 1".
                            Dim cellPropLine As String = currentLine.Remove(0, 16) ' remove MaterialManager. from the front of the string
                            Dim propParts() As String = Split(cellPropLine, " ")
                            propName = propParts(0)
                            propValue = ""
                            ' Rejoins the remaining parts, each trimmed, with single spaces so
                            ' multi-word values survive. Parts "damageMod", "0", "243" give
                            ' propValue "0 243".
                            For i As Integer = 1 To propParts.Length - 1
                                propValue = propValue + Trim(propParts(i))
                                If i < propParts.Length - 1 Then
                                    propValue = propValue + " "
                                End If
                            Next
                            'MaterialManager.damageMod 1
                            currentCell.AddCellProperty(New CellProperty(propName, propValue))

                            'Material.singleSkin "0 243 245 206 0.81444 0.958356 0.764706" | rgb
                            currentLine = objReader.ReadLine()
                            If currentLine Is Nothing Then
                                ' end of file.. exit the loops:
                                Exit Do
                            End If
                        End While
                        ' Reached when the inner loop stopped on a line that is not a property of
                        ' this cell.
                        If currentLine.StartsWith("MaterialManager.createCell") = True Then
                            ' looks like this cell has ended and a new one is starting:
                            ' do nothing - the loops will restart and we deal with this cell already in the do loop that is managing this cell.
                        Else
                            ' exit loop. 
                            Exit While
                        End If
                    End While
                End If
            Else
                ' end of file
            End If
        Loop
        objReader.Close()
        ' Rebuilds both material lists from lbxMasterMatList using the current filter text; the
        ' handlers ignore their arguments, so Nothing is passed.
        tbxSrcFilter_TextChanged(Nothing, Nothing)
        tbxDstFilter_TextChanged(Nothing, Nothing)
        ' lbxCells gets the same cell objects as the master list, so property edits made through
        ' either list are saved.
        lbxCells.Items.AddRange(lbxMasterCellList.Items)
    End Sub
    ''' <summary>
    ''' Parses the define file in blocks. A "Material.active &lt;id&gt;" line comes first, and the
    ''' very next line must hold the name in double quotes. Any following "Material.&lt;name&gt;
    ''' &lt;value&gt;" lines attach to the most recent material, and empty lines are skipped.
    ''' </summary>
    Public Sub ReadMaterialDefines()
        Dim file As New System.IO.FileInfo(matDefPath)
        lbxMasterMatList.Items.Clear() ' empty the master list of materials
        Dim currentMaterial As Material
        lbxMaterialsSrc.Items.Clear() ' empty the list of materials that can be the source material cells
        Dim objReader As StreamReader
        objReader = file.OpenText()
        Dim EOF As Boolean = False
        Dim nextMatProp As Boolean = True
        Do Until EOF = True
            Dim currentLine As String
            currentLine = objReader.ReadLine() ' startup("scripts/gameplay.cs");
            EOF = (currentLine Is Nothing)
            If EOF = False Then
                nextMatProp = currentLine.StartsWith("Material.active")
                If nextMatProp Then
                    Dim id As Integer
                    Dim matName As String
                    Dim data() As String = Split(currentLine, " ") ' material, active, number
                    id = CInt(data(1))
                    currentLine = objReader.ReadLine()
                    ' material, name, "toyrats/experimentalRubber"
                    data = Split(Trim(Split(currentLine, " ")(1)), """")
                    matName = data(1)
                    currentMaterial = New Material(id, matName)
                    lbxMasterMatList.Items.Add(currentMaterial)
                ElseIf currentLine.Length > 0 Then
                    ' add the props defined in the def con file to each material object
                    Dim propName, propVal As String
                    ' 9 is the length of "Material.".
                    Dim newLine As String = currentLine.Remove(0, 9) ' remove Material.
                    propName = Split(newLine, " ")(0)
                    ' The limit of 2 keeps everything after the first space as the value, with its
                    ' inner spaces and quotes intact.
                    propVal = Trim(Split(newLine, " ", 2)(1))
                    currentMaterial.AddMaterialProperty(New MaterialPropery(propName, propVal))
                End If
            Else
                ' reached end of file.
            End If
        Loop
        objReader.Close()
        tbxSrcFilter_TextChanged(Nothing, Nothing)
        tbxDstFilter_TextChanged(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Linear scan matching both ids; each item is cast to MaterialManagerCell by the For Each.
    ''' </summary>
    Public Function CellExitsInObjectCollection(ByVal srcId As Integer, ByVal dstId As Integer, ByVal objs As ListBox.ObjectCollection) As Boolean
        Dim cell As MaterialManagerCell
        For Each cell In objs
            If (cell.srcId = srcId) AndAlso (cell.dstId = dstId) Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' When either side has no selection, btnAddCell keeps whatever state it had.
    ''' </summary>
    Public Sub CheckForCreateCellEnabled()
        ' enabled the create new cell button if the selected material pair has no defined cell.
        If lbxMaterialsSrc.SelectedItem Is Nothing Then
            Exit Sub
        End If
        If lbxMaterialsDst.SelectedItem Is Nothing Then
            Exit Sub
        End If
        Dim srcId, dstId As Integer
        srcId = CType(lbxMaterialsSrc.SelectedItem, Material).id
        dstId = CType(lbxMaterialsDst.SelectedItem, Material).id
        ' Every cell is checked, also those that the all -> buttons hide from lbxCells.
        btnAddCell.Enabled = Not CellExitsInObjectCollection(srcId, dstId, lbxMasterCellList.Items)
    End Sub
    ''' <summary>
    ''' Compare runs before the property panel is cleared and refilled. With no destination selected
    ''' it does nothing.
    ''' </summary>
    Private Sub lbxMaterialsSrc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbxMaterialsSrc.SelectedIndexChanged
        Compare()
        pnlMaterialProps.Controls.Clear()
        btnAddMatProp.Enabled = False
        If lbxMaterialsSrc.SelectedItem Is Nothing Then
            Exit Sub
        End If

        btnAddMatProp.Enabled = True
        CheckForCreateCellEnabled()
        DisplaySrcMaterialProps()
    End Sub
    ''' <summary>
    ''' Stacks one CellPropsrControl per property, each placed directly below the previous by adding
    ''' its height to y. A source material must be selected, since mat is used without a Nothing
    ''' check.
    ''' </summary>
    Public Sub DisplaySrcMaterialProps()
        Dim mat As Material = CType(lbxMaterialsSrc.SelectedItem, Material)
        pnlMaterialProps.Controls.Clear()
        If mat.props Is Nothing Then Exit Sub
        Dim y As Integer = 0
        For Each prop As MaterialPropery In mat.props
            Dim ctrl As CellPropsrControl = New CellPropsrControl(prop)
            pnlMaterialProps.Controls.Add(ctrl)
            ctrl.Location = New Point(0, y)
            y = y + ctrl.Height
        Next
    End Sub
    ''' <summary>
    ''' An empty filter shows every material. Otherwise a material is kept when the filter text
    ''' appears anywhere in its ToString, ignoring case, so "rub" matches a material whose text
    ''' contains "Rubber".
    ''' </summary>
    Private Sub tbxSrcFilter_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxSrcFilter.TextChanged
        Dim enableFiltering As Boolean = True
        If tbxSrcFilter.Text.Length = 0 Then
            enableFiltering = False
        End If
        lbxMaterialsSrc.Items.Clear()
        For Each aMat As Material In lbxMasterMatList.Items
            Dim inc As Boolean = True
            If enableFiltering = True Then
                inc = (aMat.ToString.ToLower.IndexOf(tbxSrcFilter.Text.ToLower) > -1)
            End If
            If (inc = True) Or (enableFiltering = False) Then
                lbxMaterialsSrc.Items.Add(aMat)
            End If
        Next
    End Sub
    Private Sub tbxDstFilter_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbxDstFilter.TextChanged
        Dim enableFiltering As Boolean = True
        If tbxDstFilter.Text.Length = 0 Then
            enableFiltering = False
        End If
        lbxMaterialsDst.Items.Clear()
        For Each aMat As Material In lbxMasterMatList.Items
            Dim inc As Boolean = True
            If enableFiltering = True Then
                inc = (aMat.ToString.ToLower.IndexOf(tbxDstFilter.Text.ToLower) > -1)
            End If
            If (inc = True) Or (enableFiltering = False) Then
                lbxMaterialsDst.Items.Add(aMat)
            End If
        Next
    End Sub
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        lbxMaterialsDst.Visible = True
        tbxDstFilter.Visible = True
    End Sub
    Private Sub lbxMaterialsDst_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbxMaterialsDst.SelectedIndexChanged
        ' Set while the select-all buttons rebuild lbxCells.
        If supressDstSelected Then
            Exit Sub
        End If
        CheckForCreateCellEnabled()
        Compare()
    End Sub
    ''' <summary>
    ''' Selects the lbxCells entry for the selected source and destination pair. Only the visible
    ''' lbxCells items are searched, so a cell hidden by a select-all button is not found.
    ''' </summary>
    Public Sub Compare()
        If dontCompare Then
            Exit Sub
        End If
        If lbxMaterialsDst.SelectedItem Is Nothing Then
            Exit Sub
        End If
        If lbxMaterialsSrc.SelectedItem Is Nothing Then
            Exit Sub
        End If
        Dim mtr, mts As Material
        Dim srcId, dstId As Integer
        mts = lbxMaterialsSrc.SelectedItem
        mtr = lbxMaterialsDst.SelectedItem
        srcId = mts.id
        dstId = mtr.id
        ' Cleared first so a pair with no visible cell leaves nothing selected. The lbxCells
        ' handler then disables the delete and add-property buttons.
        lbxCells.SelectedItem = Nothing
        ' find the cell object of these 2
        ' if it exits, select it in the cell listbox

        Dim cell As MaterialManagerCell
        For Each cell In lbxCells.Items
            If (cell.srcId = srcId) And (cell.dstId = dstId) Then
                lbxCells.SelectedItem = cell
                Exit Sub
            End If
        Next
    End Sub
    ''' <summary>
    ''' Syncs both material lists to the chosen cell and shows its properties. If a cell's material
    ''' is filtered out of a list, that list keeps its previous selection.
    ''' </summary>
    Private Sub lbxCells_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbxCells.SelectedIndexChanged
        pnlCellProps.Controls.Clear()
        btnDeleteCell.Enabled = False
        btnAddCellProp.Enabled = False

        If lbxCells.SelectedItem Is Nothing Then
            Exit Sub ' nothing selected!
        End If
        btnAddCellProp.Enabled = True
        btnDeleteCell.Enabled = True
        CheckForCreateCellEnabled()
        ' The source handler still runs while this is set and refreshes the material property
        ' panel, but its Compare call returns at once.
        dontCompare = True
        Dim cell As MaterialManagerCell = lbxCells.SelectedItem
        Dim srcId, dstId As Integer
        srcId = cell.srcId
        dstId = cell.dstId
        Dim mat As Material
        For Each mat In lbxMaterialsSrc.Items
            If mat.id = srcId Then
                lbxMaterialsSrc.SelectedItem = mat
                Exit For
            End If
        Next
        For Each mat In lbxMaterialsDst.Items
            If mat.id = dstId Then
                lbxMaterialsDst.SelectedItem = mat
                Exit For
            End If
        Next
        DisplayCellProperties()

        dontCompare = False
    End Sub
    Public Sub DisplayCellProperties()
        pnlCellProps.Controls.Clear()
        If lbxCells.SelectedItem Is Nothing Then
            Exit Sub
        End If
        Dim cell As MaterialManagerCell = lbxCells.SelectedItem
        If cell.props Is Nothing Then
            Exit Sub
        End If
        Dim y As Integer = 0
        For Each prop As CellProperty In cell.props
            Dim ctrl As CellPropsrControl = New CellPropsrControl(prop)
            pnlCellProps.Controls.Add(ctrl)
            ctrl.Location = New Point(0, y)
            y = y + ctrl.Height
        Next
    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ReadMaterialFiles(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Declared without a type, so it is an Object holding a Boolean.
    ''' </summary>
    Dim supressDstSelected = False
    ''' <summary>
    ''' Narrows lbxCells to the cells whose source is the selected source material; btnResetCells
    ''' restores the full list.
    ''' </summary>
    Private Sub btnSelectAllFromSrc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAllFromSrc.Click
        If lbxMaterialsSrc.SelectedItem Is Nothing Then
            Exit Sub
        End If
        supressDstSelected = True
        Dim mat As Material = lbxMaterialsSrc.SelectedItem
        lbxCells.Items.Clear()
        For Each cell As MaterialManagerCell In lbxMasterCellList.Items
            If cell.srcId = mat.id Then
                lbxCells.Items.Add(cell)
            End If
        Next
        supressDstSelected = False
    End Sub
    Private Sub btnResetCells_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetCells.Click
        lbxCells.Items.Clear()
        lbxCells.Items.AddRange(lbxMasterCellList.Items)
    End Sub
    Private Sub btnSelectAllFromDst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAllFromDst.Click
        If lbxMaterialsDst.SelectedItem Is Nothing Then
            Exit Sub
        End If
        supressDstSelected = True
        Dim mat As Material = lbxMaterialsDst.SelectedItem
        lbxCells.Items.Clear()
        For Each cell As MaterialManagerCell In lbxMasterCellList.Items
            If cell.dstId = mat.id Then
                lbxCells.Items.Add(cell)
            End If
        Next
        supressDstSelected = False
    End Sub
    ''' <summary>
    ''' Replaces the source list with the materials used as sources by the visible cells. A material
    ''' used by several cells is added once per cell, and the text filter is not applied.
    ''' </summary>
    Private Sub btnSrcFilterFromCells_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSrcFilterFromCells.Click
        If lbxCells.Items.Count < 1 Then
            Exit Sub
        End If
        lbxMaterialsSrc.Items.Clear()
        For Each cell As MaterialManagerCell In lbxCells.Items
            For Each aMat As Material In lbxMasterMatList.Items
                If cell.srcId = aMat.id Then
                    lbxMaterialsSrc.Items.Add(aMat)
                End If
            Next
        Next
    End Sub
    Private Sub btnDstFilterFromCells_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDstFilterFromCells.Click
        If lbxCells.Items.Count < 1 Then
            Exit Sub
        End If
        lbxMaterialsDst.Items.Clear()
        For Each cell As MaterialManagerCell In lbxCells.Items
            For Each aMat As Material In lbxMasterMatList.Items
                If cell.dstId = aMat.id Then
                    lbxMaterialsDst.Items.Add(aMat)
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' A new cell goes into the master list with a damageMod of 1. The reset that follows shows all
    ''' cells again, dropping any select-all narrowing. The pair now exists, so
    ''' CheckForCreateCellEnabled disables the button.
    ''' </summary>
    Private Sub btnAddCell_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddCell.Click
        If lbxMaterialsSrc.SelectedItem Is Nothing Then
            Exit Sub
        End If
        If lbxMaterialsDst.SelectedItem Is Nothing Then
            Exit Sub
        End If
        Dim msrc As Material
        Dim msrt As Material
        msrc = lbxMaterialsSrc.SelectedItem
        msrt = lbxMaterialsDst.SelectedItem
        Dim cell As MaterialManagerCell
        cell = New MaterialManagerCell(msrc.id, msrt.id)
        cell.AddCellProperty(New CellProperty("damageMod", "1"))
        lbxMasterCellList.Items.Add(cell)
        btnResetCells_Click(Nothing, Nothing)
        CheckForCreateCellEnabled()
    End Sub
    Private Sub pnlMaterialProps_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlMaterialProps.Paint

    End Sub
    ''' <summary>
    ''' The property is added to the Material object shared with lbxMasterMatList, so btnSaveDefine
    ''' writes it.
    ''' </summary>
    Private Sub btnAddMatProp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddMatProp.Click
        If lbxMaterialsSrc.SelectedItem Is Nothing Then
            Exit Sub
        End If
        Dim NewPropertyForm As NewPropertyForm = New NewPropertyForm()
        NewPropertyForm.StartPosition = FormStartPosition.CenterParent
        If NewPropertyForm.ShowDialog() = DialogResult.OK Then

            Dim mat As Material = CType(lbxMaterialsSrc.SelectedItem, Material)
            Dim newProp As New MaterialPropery(NewPropertyForm.NewPropertyName, NewPropertyForm.NewPropertyValue)
            mat.AddMaterialProperty(newProp)
            DisplaySrcMaterialProps()
        End If
    End Sub
    Private Sub btnAddCellProp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddCellProp.Click
        If lbxCells Is Nothing Then
            Exit Sub
        End If
        Dim NewPropertyForm As NewPropertyForm = New NewPropertyForm()
        NewPropertyForm.StartPosition = FormStartPosition.CenterParent
        If NewPropertyForm.ShowDialog() = DialogResult.OK Then
            ' The property is added to the cell object shared with lbxMasterCellList, so the next
            ' settings save writes it.
            Dim cell As MaterialManagerCell = CType(lbxCells.SelectedItem, MaterialManagerCell)
            Dim newProp As New CellProperty(NewPropertyForm.NewPropertyName, NewPropertyForm.NewPropertyValue)
            cell.AddCellProperty(newProp)
            DisplayCellProperties()
        End If
    End Sub
    ''' <summary>
    ''' Removes the cell from the master list, then rebuilds lbxCells from it, which leaves nothing
    ''' selected in lbxCells.
    ''' </summary>
    Private Sub btnDeleteCell_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteCell.Click
        If lbxCells.SelectedItem Is Nothing Then
            Exit Sub
        End If
        Dim delCell As MaterialManagerCell = CType(lbxCells.SelectedItem, MaterialManagerCell)
        lbxMasterCellList.Items.Remove(delCell)
        btnResetCells_Click(Nothing, Nothing) ' reset the cells listbox
    End Sub
    ''' <summary>
    ''' Overwrites the settings file with the header lines, a blank line, and then each cell in
    ''' master-list order. A cell is written as its createCell line followed by its property lines,
    ''' the format ReadMaterialSettings parses.
    ''' </summary>
    Private Sub btnSaveSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveSettings.Click
        Dim objWriter As StreamWriter
        Try
            Dim file As New System.IO.FileInfo(matSetnPath)
            objWriter = file.CreateText
            For Each line As String In Split(tbxHeader.Text, vbCrLf)
                ' Empty lines are dropped. This removes the empty entry after the final vbCrLf,
                ' so blank lines do not build up over repeated load and save cycles.
                If line.Length > 0 Then
                    objWriter.WriteLine(line)
                End If
            Next
            ' On reload this blank separator is read into the header, and the empty-line check
            ' above drops it again on the next save, so the file stays stable.
            objWriter.WriteLine()
            For Each cell As MaterialManagerCell In lbxMasterCellList.Items
                objWriter.WriteLine("MaterialManager.createCell " & cell.srcId & " " & cell.dstId)
                If cell.props Is Nothing = False Then
                    For Each prop As CellProperty In cell.props
                        objWriter.WriteLine("MaterialManager." & prop.name & " " & prop.value)
                    Next
                End If
            Next
            objWriter.Close()
            MsgBox("materialManagerSettings.con SAVED")
        Catch ex As Exception
            MsgBox("ERROR SAVING: " & ex.ToString, , "SAVED OK")
        Finally
            ' The writer is closed a second time here, and any exception from this call is
            ' swallowed, including when CreateText failed and objWriter was never set.
            Try
                objWriter.Close()
            Catch
            End Try
        End Try
    End Sub
    ''' <summary>
    ''' Overwrites the define file with, for each material, its active line, its quoted name line
    ''' and its property lines. This is the layout ReadMaterialDefines expects.
    ''' </summary>
    Private Sub btnSaveDefine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveDefine.Click
        Dim objWriter As StreamWriter
        Try
            Dim file As New System.IO.FileInfo(matDefPath)
            objWriter = file.CreateText
            For Each mat As Material In lbxMasterMatList.Items
                objWriter.WriteLine("Material.active " & mat.id.ToString)
                objWriter.WriteLine("Material.name """ & mat.name & """")
                If mat.props Is Nothing = False Then
                    For Each prop As MaterialPropery In mat.props
                        objWriter.WriteLine("Material." & prop.name & " " & prop.value)
                    Next
                End If
            Next
            objWriter.Close()
            MsgBox("materialManagerDefine.con SAVED")
        Catch ex As Exception
            MsgBox("ERROR SAVING: " & ex.ToString, , "SAVED OK")
        Finally
            Try
                objWriter.Close()
            Catch
            End Try
        End Try
    End Sub
End Class
