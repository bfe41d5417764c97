<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCustom_Edit
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCustom_Edit))
        Me.pctEditDLV = New System.Windows.Forms.PictureBox()
        Me.btnEditBrowse = New System.Windows.Forms.Button()
        Me.imlEdit = New System.Windows.Forms.ImageList(Me.components)
        Me.btnEditClear = New System.Windows.Forms.Button()
        Me.txtEditAsset = New System.Windows.Forms.TextBox()
        Me.txtEditDataLoc = New System.Windows.Forms.TextBox()
        Me.txtEditMask = New System.Windows.Forms.TextBox()
        Me.txtEditRegLoc = New System.Windows.Forms.TextBox()
        Me.txtEditNote = New System.Windows.Forms.TextBox()
        Me.lblEditNote = New System.Windows.Forms.Label()
        Me.lblEditRegLoc = New System.Windows.Forms.Label()
        Me.lblEditMask = New System.Windows.Forms.Label()
        Me.lblEditDataLoc = New System.Windows.Forms.Label()
        Me.lblEditAsset = New System.Windows.Forms.Label()
        Me.btnEditEntry = New System.Windows.Forms.Button()
        Me.EditBrowse = New System.Windows.Forms.FolderBrowserDialog()
        Me.tipEdit = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.pctEditDLV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pctEditDLV
        '
        Me.pctEditDLV.Location = New System.Drawing.Point(196, 75)
        Me.pctEditDLV.Name = "pctEditDLV"
        Me.pctEditDLV.Size = New System.Drawing.Size(20, 20)
        Me.pctEditDLV.TabIndex = 68
        Me.pctEditDLV.TabStop = False
        '
        'btnEditBrowse
        '
        Me.btnEditBrowse.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditBrowse.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEditBrowse.ImageIndex = 2
        Me.btnEditBrowse.ImageList = Me.imlEdit
        Me.btnEditBrowse.Location = New System.Drawing.Point(8, 100)
        Me.btnEditBrowse.Name = "btnEditBrowse"
        Me.btnEditBrowse.Size = New System.Drawing.Size(207, 25)
        Me.btnEditBrowse.TabIndex = 2
        Me.btnEditBrowse.TabStop = False
        Me.btnEditBrowse.Text = "&Browse"
        Me.btnEditBrowse.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnEditBrowse.UseVisualStyleBackColor = True
        '
        'imlEdit
        '
        Me.imlEdit.ImageStream = CType(resources.GetObject("imlEdit.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlEdit.TransparentColor = System.Drawing.Color.Transparent
        Me.imlEdit.Images.SetKeyName(0, "edit.png")
        Me.imlEdit.Images.SetKeyName(1, "eraser.png")
        Me.imlEdit.Images.SetKeyName(2, "browse.png")
        '
        'btnEditClear
        '
        Me.btnEditClear.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditClear.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEditClear.ImageIndex = 1
        Me.btnEditClear.ImageList = Me.imlEdit
        Me.btnEditClear.Location = New System.Drawing.Point(141, 279)
        Me.btnEditClear.Name = "btnEditClear"
        Me.btnEditClear.Size = New System.Drawing.Size(75, 25)
        Me.btnEditClear.TabIndex = 7
        Me.btnEditClear.TabStop = False
        Me.btnEditClear.Text = "&Clear"
        Me.btnEditClear.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnEditClear.UseVisualStyleBackColor = True
        '
        'txtEditAsset
        '
        Me.txtEditAsset.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEditAsset.Location = New System.Drawing.Point(9, 25)
        Me.txtEditAsset.Name = "txtEditAsset"
        Me.txtEditAsset.Size = New System.Drawing.Size(207, 21)
        Me.txtEditAsset.TabIndex = 0
        Me.tipEdit.SetToolTip(Me.txtEditAsset, "The name you wish to give your custom entry.")
        '
        'txtEditDataLoc
        '
        Me.txtEditDataLoc.BackColor = System.Drawing.SystemColors.Window
        Me.txtEditDataLoc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEditDataLoc.Location = New System.Drawing.Point(9, 74)
        Me.txtEditDataLoc.Name = "txtEditDataLoc"
        Me.txtEditDataLoc.ReadOnly = True
        Me.txtEditDataLoc.Size = New System.Drawing.Size(181, 21)
        Me.txtEditDataLoc.TabIndex = 1
        Me.txtEditDataLoc.TabStop = False
        Me.tipEdit.SetToolTip(Me.txtEditDataLoc, "The folder where your custom entry is located.")
        '
        'txtEditMask
        '
        Me.txtEditMask.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEditMask.Location = New System.Drawing.Point(9, 154)
        Me.txtEditMask.Name = "txtEditMask"
        Me.txtEditMask.Size = New System.Drawing.Size(207, 21)
        Me.txtEditMask.TabIndex = 1
        Me.txtEditMask.Text = "*.*"
        Me.tipEdit.SetToolTip(Me.txtEditMask, resources.GetString("txtEditMask.ToolTip"))
        '
        'txtEditRegLoc
        '
        Me.txtEditRegLoc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEditRegLoc.Location = New System.Drawing.Point(9, 203)
        Me.txtEditRegLoc.Name = "txtEditRegLoc"
        Me.txtEditRegLoc.Size = New System.Drawing.Size(207, 21)
        Me.txtEditRegLoc.TabIndex = 2
        Me.tipEdit.SetToolTip(Me.txtEditRegLoc, resources.GetString("txtEditRegLoc.ToolTip"))
        '
        'txtEditNote
        '
        Me.txtEditNote.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEditNote.Location = New System.Drawing.Point(9, 252)
        Me.txtEditNote.Name = "txtEditNote"
        Me.txtEditNote.Size = New System.Drawing.Size(207, 21)
        Me.txtEditNote.TabIndex = 3
        Me.tipEdit.SetToolTip(Me.txtEditNote, "Optional note to be displayed when the entry is detected by SGB.")
        '
        'lblEditNote
        '
        Me.lblEditNote.AutoSize = True
        Me.lblEditNote.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEditNote.Location = New System.Drawing.Point(6, 236)
        Me.lblEditNote.Name = "lblEditNote"
        Me.lblEditNote.Size = New System.Drawing.Size(83, 13)
        Me.lblEditNote.TabIndex = 12
        Me.lblEditNote.Text = "Note: (optional)"
        '
        'lblEditRegLoc
        '
        Me.lblEditRegLoc.AutoSize = True
        Me.lblEditRegLoc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEditRegLoc.Location = New System.Drawing.Point(6, 187)
        Me.lblEditRegLoc.Name = "lblEditRegLoc"
        Me.lblEditRegLoc.Size = New System.Drawing.Size(143, 13)
        Me.lblEditRegLoc.TabIndex = 11
        Me.lblEditRegLoc.Text = "Registry Location: (optional)"
        '
        'lblEditMask
        '
        Me.lblEditMask.AutoSize = True
        Me.lblEditMask.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEditMask.Location = New System.Drawing.Point(6, 138)
        Me.lblEditMask.Name = "lblEditMask"
        Me.lblEditMask.Size = New System.Drawing.Size(35, 13)
        Me.lblEditMask.TabIndex = 10
        Me.lblEditMask.Text = "Mask:"
        '
        'lblEditDataLoc
        '
        Me.lblEditDataLoc.AutoSize = True
        Me.lblEditDataLoc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEditDataLoc.Location = New System.Drawing.Point(6, 58)
        Me.lblEditDataLoc.Name = "lblEditDataLoc"
        Me.lblEditDataLoc.Size = New System.Drawing.Size(78, 13)
        Me.lblEditDataLoc.TabIndex = 9
        Me.lblEditDataLoc.Text = "Save Location:"
        '
        'lblEditAsset
        '
        Me.lblEditAsset.AutoSize = True
        Me.lblEditAsset.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEditAsset.Location = New System.Drawing.Point(6, 9)
        Me.lblEditAsset.Name = "lblEditAsset"
        Me.lblEditAsset.Size = New System.Drawing.Size(38, 13)
        Me.lblEditAsset.TabIndex = 8
        Me.lblEditAsset.Text = "Name:"
        '
        'btnEditEntry
        '
        Me.btnEditEntry.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEditEntry.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEditEntry.ImageIndex = 0
        Me.btnEditEntry.ImageList = Me.imlEdit
        Me.btnEditEntry.Location = New System.Drawing.Point(8, 279)
        Me.btnEditEntry.Name = "btnEditEntry"
        Me.btnEditEntry.Size = New System.Drawing.Size(75, 25)
        Me.btnEditEntry.TabIndex = 6
        Me.btnEditEntry.TabStop = False
        Me.btnEditEntry.Text = "&Edit"
        Me.btnEditEntry.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnEditEntry.UseVisualStyleBackColor = True
        '
        'tipEdit
        '
        Me.tipEdit.AutomaticDelay = 1
        Me.tipEdit.AutoPopDelay = 32767
        Me.tipEdit.InitialDelay = 1
        Me.tipEdit.ReshowDelay = 1
        Me.tipEdit.UseAnimation = False
        Me.tipEdit.UseFading = False
        '
        'frmCustom_Edit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(227, 310)
        Me.Controls.Add(Me.btnEditEntry)
        Me.Controls.Add(Me.pctEditDLV)
        Me.Controls.Add(Me.btnEditBrowse)
        Me.Controls.Add(Me.btnEditClear)
        Me.Controls.Add(Me.txtEditAsset)
        Me.Controls.Add(Me.txtEditDataLoc)
        Me.Controls.Add(Me.txtEditMask)
        Me.Controls.Add(Me.txtEditRegLoc)
        Me.Controls.Add(Me.txtEditNote)
        Me.Controls.Add(Me.lblEditNote)
        Me.Controls.Add(Me.lblEditRegLoc)
        Me.Controls.Add(Me.lblEditMask)
        Me.Controls.Add(Me.lblEditDataLoc)
        Me.Controls.Add(Me.lblEditAsset)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCustom_Edit"
        Me.Text = "Edit Entry"
        CType(Me.pctEditDLV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pctEditDLV As System.Windows.Forms.PictureBox
    Friend WithEvents btnEditBrowse As System.Windows.Forms.Button
    Friend WithEvents btnEditClear As System.Windows.Forms.Button
    Friend WithEvents txtEditAsset As System.Windows.Forms.TextBox
    Friend WithEvents txtEditDataLoc As System.Windows.Forms.TextBox
    Friend WithEvents txtEditMask As System.Windows.Forms.TextBox
    Friend WithEvents txtEditRegLoc As System.Windows.Forms.TextBox
    Friend WithEvents txtEditNote As System.Windows.Forms.TextBox
    Friend WithEvents lblEditNote As System.Windows.Forms.Label
    Friend WithEvents lblEditRegLoc As System.Windows.Forms.Label
    Friend WithEvents lblEditMask As System.Windows.Forms.Label
    Friend WithEvents lblEditDataLoc As System.Windows.Forms.Label
    Friend WithEvents lblEditAsset As System.Windows.Forms.Label
    Friend WithEvents btnEditEntry As System.Windows.Forms.Button
    Friend WithEvents EditBrowse As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents imlEdit As System.Windows.Forms.ImageList
    Friend WithEvents tipEdit As System.Windows.Forms.ToolTip
End Class
