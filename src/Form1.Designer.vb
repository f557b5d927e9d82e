<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents lbxMaterialsSrc As System.Windows.Forms.ListBox
    Friend WithEvents tbxSrcFilter As System.Windows.Forms.TextBox
    Friend WithEvents tbxDstFilter As System.Windows.Forms.TextBox
    Friend WithEvents lbxMaterialsDst As System.Windows.Forms.ListBox
    Friend WithEvents lbxCells As System.Windows.Forms.ListBox
    Friend WithEvents lbxMasterMatList As System.Windows.Forms.ListBox
    Friend WithEvents pnlCellProps As System.Windows.Forms.Panel
    Friend WithEvents lbxMasterCellList As System.Windows.Forms.ListBox
    Friend WithEvents btnSelectAllFromSrc As System.Windows.Forms.Button
    Friend WithEvents btnResetCells As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnSelectAllFromDst As System.Windows.Forms.Button
    Friend WithEvents btnSrcFilterFromCells As System.Windows.Forms.Button
    Friend WithEvents btnDstFilterFromCells As System.Windows.Forms.Button
    Friend WithEvents tbxHeader As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnSaveDefine As System.Windows.Forms.Button
    Friend WithEvents btnSaveSettings As System.Windows.Forms.Button
    Friend WithEvents btnAddCell As System.Windows.Forms.Button
    Friend WithEvents pnlMaterialProps As System.Windows.Forms.Panel
    Friend WithEvents btnAddMatProp As System.Windows.Forms.Button
    Friend WithEvents btnAddCellProp As System.Windows.Forms.Button
    Friend WithEvents btnDeleteCell As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbxMaterialsSrc = New System.Windows.Forms.ListBox
        Me.tbxSrcFilter = New System.Windows.Forms.TextBox
        Me.lbxMasterMatList = New System.Windows.Forms.ListBox
        Me.tbxDstFilter = New System.Windows.Forms.TextBox
        Me.lbxMaterialsDst = New System.Windows.Forms.ListBox
        Me.lbxCells = New System.Windows.Forms.ListBox
        Me.btnSelectAllFromSrc = New System.Windows.Forms.Button
        Me.lbxMasterCellList = New System.Windows.Forms.ListBox
        Me.pnlCellProps = New System.Windows.Forms.Panel
        Me.btnResetCells = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnSelectAllFromDst = New System.Windows.Forms.Button
        Me.btnSrcFilterFromCells = New System.Windows.Forms.Button
        Me.btnDstFilterFromCells = New System.Windows.Forms.Button
        Me.tbxHeader = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnSaveDefine = New System.Windows.Forms.Button
        Me.btnSaveSettings = New System.Windows.Forms.Button
        Me.btnAddCell = New System.Windows.Forms.Button
        Me.pnlMaterialProps = New System.Windows.Forms.Panel
        Me.btnAddMatProp = New System.Windows.Forms.Button
        Me.btnAddCellProp = New System.Windows.Forms.Button
        Me.btnDeleteCell = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lbxMaterialsSrc
        '
        Me.lbxMaterialsSrc.Location = New System.Drawing.Point(16, 104)
        Me.lbxMaterialsSrc.Name = "lbxMaterialsSrc"
        Me.lbxMaterialsSrc.Size = New System.Drawing.Size(176, 199)
        Me.lbxMaterialsSrc.TabIndex = 2
        '
        'tbxSrcFilter
        '
        Me.tbxSrcFilter.Location = New System.Drawing.Point(16, 72)
        Me.tbxSrcFilter.Name = "tbxSrcFilter"
        Me.tbxSrcFilter.TabIndex = 4
        Me.tbxSrcFilter.Text = ""
        '
        'lbxMasterMatList
        '
        Me.lbxMasterMatList.Location = New System.Drawing.Point(424, 72)
        Me.lbxMasterMatList.Name = "lbxMasterMatList"
        Me.lbxMasterMatList.Size = New System.Drawing.Size(56, 17)
        Me.lbxMasterMatList.TabIndex = 5
        Me.lbxMasterMatList.Visible = False
        '
        'tbxDstFilter
        '
        Me.tbxDstFilter.Location = New System.Drawing.Point(232, 72)
        Me.tbxDstFilter.Name = "tbxDstFilter"
        Me.tbxDstFilter.TabIndex = 8
        Me.tbxDstFilter.Text = ""
        '
        'lbxMaterialsDst
        '
        Me.lbxMaterialsDst.Location = New System.Drawing.Point(232, 104)
        Me.lbxMaterialsDst.Name = "lbxMaterialsDst"
        Me.lbxMaterialsDst.Size = New System.Drawing.Size(176, 199)
        Me.lbxMaterialsDst.TabIndex = 6
        '
        'lbxCells
        '
        Me.lbxCells.Location = New System.Drawing.Point(528, 104)
        Me.lbxCells.Name = "lbxCells"
        Me.lbxCells.Size = New System.Drawing.Size(152, 199)
        Me.lbxCells.TabIndex = 10
        '
        'btnSelectAllFromSrc
        '
        Me.btnSelectAllFromSrc.Location = New System.Drawing.Point(144, 72)
        Me.btnSelectAllFromSrc.Name = "btnSelectAllFromSrc"
        Me.btnSelectAllFromSrc.Size = New System.Drawing.Size(48, 23)
        Me.btnSelectAllFromSrc.TabIndex = 11
        Me.btnSelectAllFromSrc.Text = "all ->"
        '
        'lbxMasterCellList
        '
        Me.lbxMasterCellList.Location = New System.Drawing.Point(432, 104)
        Me.lbxMasterCellList.Name = "lbxMasterCellList"
        Me.lbxMasterCellList.Size = New System.Drawing.Size(56, 17)
        Me.lbxMasterCellList.TabIndex = 12
        Me.lbxMasterCellList.Visible = False
        '
        'pnlCellProps
        '
        Me.pnlCellProps.AutoScroll = True
        Me.pnlCellProps.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlCellProps.Location = New System.Drawing.Point(400, 336)
        Me.pnlCellProps.Name = "pnlCellProps"
        Me.pnlCellProps.Size = New System.Drawing.Size(280, 104)
        Me.pnlCellProps.TabIndex = 14
        '
        'btnResetCells
        '
        Me.btnResetCells.Location = New System.Drawing.Point(608, 72)
        Me.btnResetCells.Name = "btnResetCells"
        Me.btnResetCells.Size = New System.Drawing.Size(72, 23)
        Me.btnResetCells.TabIndex = 15
        Me.btnResetCells.Text = "Reset Cells"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 16)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Src Filter"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(232, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Dst Filter"
        '
        'btnSelectAllFromDst
        '
        Me.btnSelectAllFromDst.Location = New System.Drawing.Point(352, 72)
        Me.btnSelectAllFromDst.Name = "btnSelectAllFromDst"
        Me.btnSelectAllFromDst.Size = New System.Drawing.Size(48, 23)
        Me.btnSelectAllFromDst.TabIndex = 18
        Me.btnSelectAllFromDst.Text = "all ->"
        '
        'btnSrcFilterFromCells
        '
        Me.btnSrcFilterFromCells.Location = New System.Drawing.Point(528, 48)
        Me.btnSrcFilterFromCells.Name = "btnSrcFilterFromCells"
        Me.btnSrcFilterFromCells.Size = New System.Drawing.Size(72, 23)
        Me.btnSrcFilterFromCells.TabIndex = 19
        Me.btnSrcFilterFromCells.Text = "<- Src Filter"
        Me.btnSrcFilterFromCells.Visible = False
        '
        'btnDstFilterFromCells
        '
        Me.btnDstFilterFromCells.Location = New System.Drawing.Point(528, 72)
        Me.btnDstFilterFromCells.Name = "btnDstFilterFromCells"
        Me.btnDstFilterFromCells.Size = New System.Drawing.Size(72, 23)
        Me.btnDstFilterFromCells.TabIndex = 20
        Me.btnDstFilterFromCells.Text = "<- Dst Filter"
        Me.btnDstFilterFromCells.Visible = False
        '
        'tbxHeader
        '
        Me.tbxHeader.Location = New System.Drawing.Point(400, 520)
        Me.tbxHeader.Multiline = True
        Me.tbxHeader.Name = "tbxHeader"
        Me.tbxHeader.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tbxHeader.Size = New System.Drawing.Size(264, 56)
        Me.tbxHeader.TabIndex = 21
        Me.tbxHeader.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(400, 504)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(264, 16)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = " Header for:   materialManagerSettings.con"
        '
        'btnSaveDefine
        '
        Me.btnSaveDefine.Location = New System.Drawing.Point(88, 512)
        Me.btnSaveDefine.Name = "btnSaveDefine"
        Me.btnSaveDefine.Size = New System.Drawing.Size(200, 23)
        Me.btnSaveDefine.TabIndex = 23
        Me.btnSaveDefine.Text = "Save: materialManagerDefine.con"
        '
        'btnSaveSettings
        '
        Me.btnSaveSettings.Location = New System.Drawing.Point(88, 552)
        Me.btnSaveSettings.Name = "btnSaveSettings"
        Me.btnSaveSettings.Size = New System.Drawing.Size(200, 23)
        Me.btnSaveSettings.TabIndex = 24
        Me.btnSaveSettings.Text = "Save: materialManagerSettings.con"
        '
        'btnAddCell
        '
        Me.btnAddCell.Location = New System.Drawing.Point(432, 200)
        Me.btnAddCell.Name = "btnAddCell"
        Me.btnAddCell.Size = New System.Drawing.Size(72, 23)
        Me.btnAddCell.TabIndex = 25
        Me.btnAddCell.Text = "Create Cell"
        '
        'pnlMaterialProps
        '
        Me.pnlMaterialProps.AutoScroll = True
        Me.pnlMaterialProps.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlMaterialProps.Location = New System.Drawing.Point(16, 336)
        Me.pnlMaterialProps.Name = "pnlMaterialProps"
        Me.pnlMaterialProps.Size = New System.Drawing.Size(280, 104)
        Me.pnlMaterialProps.TabIndex = 26
        '
        'btnAddMatProp
        '
        Me.btnAddMatProp.Location = New System.Drawing.Point(16, 448)
        Me.btnAddMatProp.Name = "btnAddMatProp"
        Me.btnAddMatProp.Size = New System.Drawing.Size(88, 23)
        Me.btnAddMatProp.TabIndex = 27
        Me.btnAddMatProp.Text = "Add Property"
        '
        'btnAddCellProp
        '
        Me.btnAddCellProp.Enabled = False
        Me.btnAddCellProp.Location = New System.Drawing.Point(400, 448)
        Me.btnAddCellProp.Name = "btnAddCellProp"
        Me.btnAddCellProp.Size = New System.Drawing.Size(88, 23)
        Me.btnAddCellProp.TabIndex = 28
        Me.btnAddCellProp.Text = "Add Property"
        '
        'btnDeleteCell
        '
        Me.btnDeleteCell.Enabled = False
        Me.btnDeleteCell.Location = New System.Drawing.Point(432, 160)
        Me.btnDeleteCell.Name = "btnDeleteCell"
        Me.btnDeleteCell.Size = New System.Drawing.Size(72, 23)
        Me.btnDeleteCell.TabIndex = 29
        Me.btnDeleteCell.Text = "Delete Cell"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(176, 23)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "Source Material"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(232, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(176, 23)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "Destination Material"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(520, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(176, 23)
        Me.Label6.TabIndex = 32
        Me.Label6.Text = "Settings"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(16, 312)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(240, 23)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "Source Material Properties"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(440, 312)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(240, 23)
        Me.Label8.TabIndex = 34
        Me.Label8.Text = "Material Settings Properties"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(696, 589)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnDeleteCell)
        Me.Controls.Add(Me.btnAddCellProp)
        Me.Controls.Add(Me.btnAddMatProp)
        Me.Controls.Add(Me.pnlMaterialProps)
        Me.Controls.Add(Me.btnAddCell)
        Me.Controls.Add(Me.btnSaveSettings)
        Me.Controls.Add(Me.btnSaveDefine)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tbxHeader)
        Me.Controls.Add(Me.btnDstFilterFromCells)
        Me.Controls.Add(Me.btnSrcFilterFromCells)
        Me.Controls.Add(Me.btnSelectAllFromDst)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnResetCells)
        Me.Controls.Add(Me.pnlCellProps)
        Me.Controls.Add(Me.lbxMasterCellList)
        Me.Controls.Add(Me.btnSelectAllFromSrc)
        Me.Controls.Add(Me.lbxCells)
        Me.Controls.Add(Me.tbxDstFilter)
        Me.Controls.Add(Me.lbxMaterialsDst)
        Me.Controls.Add(Me.lbxMasterMatList)
        Me.Controls.Add(Me.tbxSrcFilter)
        Me.Controls.Add(Me.lbxMaterialsSrc)
        Me.Name = "Form1"
        Me.Text = "Syrilio's Material Screwerupperer"
        Me.ResumeLayout(False)

    End Sub

End Class
