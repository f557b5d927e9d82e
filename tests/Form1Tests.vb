''' <summary>
''' Tests drive a TestForm that has loaded the Define materials text and the Settings cells text.
''' Each test builds a fresh form in a Using block, so the form's temporary folder is deleted when
''' the test ends. Each test changes filters and selections through control properties and clicks
''' buttons through Press. It then checks list box texts, property rows, messages, or the files read
''' back by Saved, whose line breaks are reduced to LF.
''' </summary>
Public Class Form1Tests

    ''' <summary>
    ''' Three materials with ids 1, 2 and 4. Only concrete has two properties, and its singleSkin
    ''' value keeps its quotes when shown and saved.
    ''' </summary>
    Const Define As String = "Material.active 1
Material.name ""concrete""
Material.friction 0.9
Material.singleSkin ""0 243 245""
Material.active 2
Material.name ""Metal""
Material.friction 0.5
Material.active 4
Material.name ""wood""
Material.friction 0.6
"

    ''' <summary>
    ''' A header of "rem cells" and a blank line, then three cells, each written as createCell with
    ''' a source and destination id and followed by its damageMod.
    ''' </summary>
    Const Settings As String = "rem cells

MaterialManager.createCell 1 2
MaterialManager.damageMod 1
MaterialManager.createCell 2 1
MaterialManager.damageMod 2
MaterialManager.createCell 2 4
MaterialManager.damageMod 0.5
"

    ''' <summary>
    ''' Each item's ToString gives the text that the form shows, such as "concrete (1)" or "1 -&gt;
    ''' 2".
    ''' </summary>
    Shared Function Texts(list As ListBox) As String()
        Return list.Items.Cast(Of Object).Select(Function(o) o.ToString()).ToArray()
    End Function

    ''' <summary>
    ''' Joins each row's label and value with one space, e.g. "friction 0.9". Cast throws
    ''' InvalidCastException if the panel holds any other kind of control.
    ''' </summary>
    Shared Function Rows(panel As Panel) As String()
        Return panel.Controls.Cast(Of mats.CellPropsrControl).Select(Function(c) c.lblName.Text & " " & c.tbxValue.Text).ToArray()
    End Function

    <Fact>
    Public Sub StartShowsMaterialsCellsAndHeader()
        Using f As New TestForm(Define, Settings)
            Assert.Equal({"concrete (1)", "Metal (2)", "wood (4)"}, Texts(f.lbxMaterialsSrc))
            Assert.Equal(Texts(f.lbxMaterialsSrc), Texts(f.lbxMaterialsDst))
            Assert.Equal({"1 -> 2", "2 -> 1", "2 -> 4"}, Texts(f.lbxCells))
            ' The header keeps the blank line after "rem cells", with CRLF line breaks.
            Assert.Equal("rem cells" & vbCrLf & vbCrLf, f.tbxHeader.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FilterKeepsMaterialsWhoseTextHoldsItInAnyCase()
        Using f As New TestForm(Define, Settings)
            ' Each list has its own filter, and the two work independently.
            f.tbxSrcFilter.Text = "CON"
            f.tbxDstFilter.Text = "met"
            Assert.Equal({"concrete (1)"}, Texts(f.lbxMaterialsSrc))
            Assert.Equal({"Metal (2)"}, Texts(f.lbxMaterialsDst))
            ' The filter also matches the id part of the shown text.
            f.tbxSrcFilter.Text = "(4)"
            Assert.Equal({"wood (4)"}, Texts(f.lbxMaterialsSrc))
            f.tbxSrcFilter.Text = ""
            Assert.Equal(3, f.lbxMaterialsSrc.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub SelectingSourceShowsItsProperties()
        Using f As New TestForm(Define, Settings)
            ' Index 0 is concrete, and its properties appear in file order.
            f.lbxMaterialsSrc.SelectedIndex = 0
            Assert.Equal({"friction 0.9", "singleSkin ""0 243 245"""}, Rows(f.pnlMaterialProps))
            Assert.True(f.btnAddMatProp.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub SelectingPairSelectsItsCellOrEnablesCreateCell()
        Using f As New TestForm(Define, Settings)
            ' Metal as source and wood as destination form the existing pair 2 -> 4, so that cell
            ' is selected and it cannot be created again.
            f.lbxMaterialsSrc.SelectedIndex = 1
            f.lbxMaterialsDst.SelectedIndex = 2
            Assert.Equal("2 -> 4", f.lbxCells.SelectedItem.ToString())
            Assert.False(f.btnAddCell.Enabled)
            ' Metal to Metal has no cell, so the cell selection is cleared.
            f.lbxMaterialsDst.SelectedIndex = 1
            Assert.Null(f.lbxCells.SelectedItem)
            Assert.True(f.btnAddCell.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub SelectingCellSelectsItsMaterialsAndShowsItsProperties()
        Using f As New TestForm(Define, Settings)
            ' Index 1 is "2 -> 1", so the source becomes Metal and the destination becomes
            ' concrete.
            f.lbxCells.SelectedIndex = 1
            Assert.Equal("Metal (2)", f.lbxMaterialsSrc.SelectedItem.ToString())
            Assert.Equal("concrete (1)", f.lbxMaterialsDst.SelectedItem.ToString())
            Assert.Equal({"damageMod 2"}, Rows(f.pnlCellProps))
            Assert.True(f.btnDeleteCell.Enabled)
            Assert.True(f.btnAddCellProp.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub EditingARowChangesThePropertyThatSaveWrites()
        Using f As New TestForm(Define, Settings)
            f.lbxCells.SelectedIndex = 0
            ' Cell 0 is 1 -> 2, and selecting it also selects concrete as the source. The material
            ' panel therefore holds concrete's rows, and Last is singleSkin.
            f.pnlCellProps.Controls.Cast(Of mats.CellPropsrControl).First().tbxValue.Text = "3"
            f.pnlMaterialProps.Controls.Cast(Of mats.CellPropsrControl).Last().tbxValue.Text = """1 2 3"""
            f.Press(f.btnSaveDefine)
            f.Press(f.btnSaveSettings)
            ' The expected text uses vbLf because Saved strips CR. The edited value stays in its
            ' place, just before material 2.
            Assert.Contains("Material.singleSkin ""1 2 3""" & vbLf & "Material.active 2", f.Saved("materialManagerDefine.con"))
            Assert.Contains("createCell 1 2" & vbLf & "MaterialManager.damageMod 3" & vbLf, f.Saved("materialManagerSettings.con"))
        End Using
    End Sub

    <Fact>
    Public Sub CreateCellAddsPairWithDamageModAndShowsAllCells()
        Using f As New TestForm(Define, Settings)
            f.lbxMaterialsSrc.SelectedIndex = 0
            ' This narrows the cell list to cells from concrete before the new pair is chosen.
            f.Press(f.btnSelectAllFromSrc)
            f.lbxMaterialsDst.SelectedIndex = 2
            Assert.True(f.btnAddCell.Enabled)
            f.Press(f.btnAddCell)
            ' Adding the cell hides the filter: all four cells are shown, and the new pair is
            ' appended last.
            Assert.False(f.btnAddCell.Enabled)
            Assert.Equal({"1 -> 2", "2 -> 1", "2 -> 4", "1 -> 4"}, Texts(f.lbxCells))
            Dim cell As mats.MaterialManagerCell = f.lbxCells.Items(3)
            ' A new cell gets damageMod 1, and a property's ToString separates the name and value
            ' with a tab.
            Assert.Equal({"damageMod" & vbTab & "1"}, cell.props.Select(Function(p) p.ToString()))
        End Using
    End Sub

    <Fact>
    Public Sub DeleteCellRemovesTheSelectedCell()
        Using f As New TestForm(Define, Settings)
            f.lbxCells.SelectedIndex = 1
            f.Press(f.btnDeleteCell)
            Assert.Equal({"1 -> 2", "2 -> 4"}, Texts(f.lbxCells))
            ' The cell is also removed from the master list that the filters draw from.
            Assert.Equal({"1 -> 2", "2 -> 4"}, Texts(f.lbxMasterCellList))
            f.lbxCells.SelectedIndex = 0
            f.Press(f.btnDeleteCell)
            f.lbxCells.SelectedIndex = 0
            f.Press(f.btnDeleteCell)
            ' The cells are saved with none left and then read again. The header must survive a
            ' file that has no createCell lines.
            f.Press(f.btnSaveSettings)
            f.ReadMaterialSettings()
            Assert.Empty(f.lbxCells.Items)
            Assert.Equal("rem cells" & vbCrLf & vbCrLf, f.tbxHeader.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AllArrowsShowCellsOfSelectedMaterialAndResetShowsAll()
        Using f As New TestForm(Define, Settings)
            f.lbxMaterialsSrc.SelectedIndex = 1
            f.Press(f.btnSelectAllFromSrc)
            Assert.Equal({"2 -> 1", "2 -> 4"}, Texts(f.lbxCells))
            f.lbxMaterialsDst.SelectedIndex = 0
            f.Press(f.btnSelectAllFromDst)
            ' The two All filters combine, which leaves only Metal-to-concrete cells.
            Assert.Equal({"2 -> 1"}, Texts(f.lbxCells))
            ' Cell 2 -> 4 is hidden by the filter but still exists, so Create Cell stays disabled.
            ' The check uses every cell, not only the shown ones.
            f.lbxMaterialsDst.SelectedIndex = 2
            Assert.False(f.btnAddCell.Enabled)
            f.Press(f.btnResetCells)
            Assert.Equal({"1 -> 2", "2 -> 1", "2 -> 4"}, Texts(f.lbxCells))
        End Using
    End Sub

    <Fact>
    Public Sub AddPropertyAsksNameAndValueAndCancelAddsNothing()
        Using f As New TestForm(Define, Settings)
            ' Records whether OK is enabled after only a value is typed, and again after a name is
            ' added.
            Dim okEnabled As New List(Of Boolean)
            ' Index 2 is wood. The new property is appended after friction.
            f.lbxMaterialsSrc.SelectedIndex = 2
            f.Press(f.btnAddMatProp, Sub(d)
                                         d.tbxPropertyValue.Text = "5"
                                         okEnabled.Add(d.btnOK.Enabled)
                                         d.tbxPropertyName.Text = "hardness"
                                         okEnabled.Add(d.btnOK.Enabled)
                                         d.btnOK.PerformClick()
                                     End Sub)
            Assert.Equal({False, True}, okEnabled)
            Assert.Equal({"friction 0.6", "hardness 5"}, Rows(f.pnlMaterialProps))
            f.lbxCells.SelectedIndex = 0
            f.Press(f.btnAddCellProp, Sub(d)
                                          d.tbxPropertyName.Text = "impactSound"
                                          d.tbxPropertyValue.Text = "hit"
                                          ' Cancel closes the dialog and the cell keeps only its
                                          ' damageMod.
                                          d.btnCancel.PerformClick()
                                      End Sub)
            Assert.Equal({"damageMod 1"}, Rows(f.pnlCellProps))
            f.Press(f.btnAddCellProp, Sub(d)
                                          d.tbxPropertyName.Text = "impactSound"
                                          d.tbxPropertyValue.Text = "hit"
                                          d.btnOK.PerformClick()
                                      End Sub)
            Assert.Equal({"damageMod 1", "impactSound hit"}, Rows(f.pnlCellProps))
        End Using
    End Sub

    <Fact>
    Public Sub SaveDefineWritesEveryMaterialAsItWasRead()
        Using f As New TestForm(Define, Settings)
            f.Press(f.btnSaveDefine)
            ' Exactly one message box appears, and the saved file matches the input text exactly.
            Assert.Equal({"materialManagerDefine.con SAVED"}, f.Messages)
            Assert.Equal(Define, f.Saved("materialManagerDefine.con"))
        End Using
    End Sub

    <Fact>
    Public Sub SaveSettingsWritesEditedHeaderBlankLineAndCells()
        Using f As New TestForm(Define, Settings)
            ' The two header lines replace "rem cells". The saved file still has one blank line
            ' before the first cell, as the original did.
            f.tbxHeader.Text = "rem edited" & vbCrLf & "rem second" & vbCrLf
            f.Press(f.btnSaveSettings)
            Assert.Equal({"materialManagerSettings.con SAVED"}, f.Messages)
            Assert.Equal(Settings.Replace("rem cells", "rem edited" & vbLf & "rem second"), f.Saved("materialManagerSettings.con"))
        End Using
    End Sub

    <Fact>
    Public Sub SaveThatCannotWriteSaysSo()
        Using f As New TestForm(Define, Settings)
            ' Points the settings path into a subfolder that is never created. The save then
            ' reports one message starting with "ERROR SAVING".
            f.SetPath("matSetnPath", f.Folder & "\missing\materialManagerSettings.con")
            f.Press(f.btnSaveSettings)
            Assert.StartsWith("ERROR SAVING", f.Messages.Single())
        End Using
    End Sub

    <Fact>
    Public Sub ReadersSkipBlankAndForeignLinesAndTakeCellsWithoutProperties()
        ' Adds a blank line inside the materials and a "rem between" line between cells. It also
        ' gives cell 1 -> 2 no property and gives 2 -> 4 a quoted value with a space.
        Using f As New TestForm(Define.Replace("Material.active 2", vbLf & "Material.active 2"), "rem cells
MaterialManager.createCell 1 2
MaterialManager.createCell 2 1
MaterialManager.damageMod 2
rem between
MaterialManager.createCell 2 4
MaterialManager.impactSound ""hit hard""
")
            Assert.Equal({"concrete (1)", "Metal (2)", "wood (4)"}, Texts(f.lbxMaterialsSrc))
            Assert.Equal({"1 -> 2", "2 -> 1", "2 -> 4"}, Texts(f.lbxCells))
            ' A cell with no property lines has props Nothing, not an empty list.
            Assert.Null(CType(f.lbxCells.Items(0), mats.MaterialManagerCell).props)
            Assert.Equal({"impactSound ""hit hard"""}, CType(f.lbxCells.Items(2), mats.MaterialManagerCell).props.Select(Function(p) p.name & " " & p.value))
        End Using
        ' The last createCell has no line break after it and is still read.
        Using f As New TestForm(Define, Settings & "MaterialManager.createCell 4 1")
            Assert.Equal("4 -> 1", f.lbxCells.Items(3).ToString())
        End Using
    End Sub

    <Fact>
    Public Sub MaterialWithoutPropertiesShowsEmptyPanelAndTakesItsFirstProperty()
        ' Glass has id 3 but is listed fourth, after wood. This shows that materials keep file
        ' order, not id order.
        Using f As New TestForm(Define & "Material.active 3
Material.name ""glass""
", Settings)
            f.lbxMaterialsSrc.SelectedIndex = 3
            Assert.Empty(Rows(f.pnlMaterialProps))
            Assert.True(f.btnAddMatProp.Enabled)
            f.Press(f.btnAddMatProp, Sub(d)
                                         d.tbxPropertyName.Text = "friction"
                                         d.tbxPropertyValue.Text = "0.2"
                                         d.btnOK.PerformClick()
                                     End Sub)
            Assert.Equal({"friction 0.2"}, Rows(f.pnlMaterialProps))
            f.Press(f.btnSaveDefine)
            ' A first property added to a material is written right after its name line, and the
            ' file still ends with LF.
            Assert.EndsWith("Material.name ""glass""" & vbLf & "Material.friction 0.2" & vbLf, f.Saved("materialManagerDefine.con"))
        End Using
    End Sub
End Class
