<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCustom_Add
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCustom_Add))
        Me.pctAddDLV = New System.Windows.Forms.PictureBox()
        Me.btnAddBrowse = New System.Windows.Forms.Button()
        Me.imlAdd = New System.Windows.Forms.ImageList(Me.components)
        Me.btnAddClear = New System.Windows.Forms.Button()
        Me.txtAddAsset = New System.Windows.Forms.TextBox()
        Me.txtAddDataLoc = New System.Windows.Forms.TextBox()
        Me.txtAddMask = New System.Windows.Forms.TextBox()
        Me.txtAddRegLoc = New System.Windows.Forms.TextBox()
        Me.txtAddNote = New System.Windows.Forms.TextBox()
        Me.lblAddNote = New System.Windows.Forms.Label()
        Me.lblAddRegLoc = New System.Windows.Forms.Label()
        Me.lblAddMask = New System.Windows.Forms.Label()
        Me.lblAddDataLoc = New System.Windows.Forms.Label()
        Me.lblAddAsset = New System.Windows.Forms.Label()
        Me.btnAddEntry = New System.Windows.Forms.Button()
        Me.AddBrowse = New System.Windows.Forms.FolderBrowserDialog()
        Me.tipAdd = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.pctAddDLV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pctAddDLV
        '
        Me.pctAddDLV.Location = New System.Drawing.Point(195, 74)
        Me.pctAddDLV.Name = "pctAddDLV"
        Me.pctAddDLV.Size = New System.Drawing.Size(20, 20)
        Me.pctAddDLV.TabIndex = 54
        Me.pctAddDLV.TabStop = False
        '
        'btnAddBrowse
        '
        Me.btnAddBrowse.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddBrowse.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAddBrowse.ImageIndex = 2
        Me.btnAddBrowse.ImageList = Me.imlAdd
        Me.btnAddBrowse.Location = New System.Drawing.Point(8, 100)
        Me.btnAddBrowse.Name = "btnAddBrowse"
        Me.btnAddBrowse.Size = New System.Drawing.Size(207, 25)
        Me.btnAddBrowse.TabIndex = 2
        Me.btnAddBrowse.TabStop = False
        Me.btnAddBrowse.Text = "&Browse"
        Me.btnAddBrowse.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAddBrowse.UseVisualStyleBackColor = True
        '
        'imlAdd
        '
        Me.imlAdd.ImageStream = CType(resources.GetObject("imlAdd.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlAdd.TransparentColor = System.Drawing.Color.Transparent
        Me.imlAdd.Images.SetKeyName(0, "add.png")
        Me.imlAdd.Images.SetKeyName(1, "eraser.png")
        Me.imlAdd.Images.SetKeyName(2, "browse.png")
        '
        'btnAddClear
        '
        Me.btnAddClear.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddClear.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAddClear.ImageIndex = 1
        Me.btnAddClear.ImageList = Me.imlAdd
        Me.btnAddClear.Location = New System.Drawing.Point(141, 279)
        Me.btnAddClear.Name = "btnAddClear"
        Me.btnAddClear.Size = New System.Drawing.Size(75, 25)
        Me.btnAddClear.TabIndex = 7
        Me.btnAddClear.TabStop = False
        Me.btnAddClear.Text = "&Clear"
        Me.btnAddClear.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAddClear.UseVisualStyleBackColor = True
        '
        'txtAddAsset
        '
        Me.txtAddAsset.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddAsset.Location = New System.Drawing.Point(9, 25)
        Me.txtAddAsset.Name = "txtAddAsset"
        Me.txtAddAsset.Size = New System.Drawing.Size(207, 21)
        Me.txtAddAsset.TabIndex = 0
        Me.tipAdd.SetToolTip(Me.txtAddAsset, "The name you wish to give your custom entry.")
        '
        'txtAddDataLoc
        '
        Me.txtAddDataLoc.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddDataLoc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddDataLoc.Location = New System.Drawing.Point(9, 74)
        Me.txtAddDataLoc.Name = "txtAddDataLoc"
        Me.txtAddDataLoc.ReadOnly = True
        Me.txtAddDataLoc.Size = New System.Drawing.Size(181, 21)
        Me.txtAddDataLoc.TabIndex = 1
        Me.txtAddDataLoc.TabStop = False
        Me.txtAddDataLoc.Text = "No folder selected."
        Me.tipAdd.SetToolTip(Me.txtAddDataLoc, "The folder where your custom entry is located.")
        '
        'txtAddMask
        '
        Me.txtAddMask.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddMask.Location = New System.Drawing.Point(9, 154)
        Me.txtAddMask.Name = "txtAddMask"
        Me.txtAddMask.Size = New System.Drawing.Size(207, 21)
        Me.txtAddMask.TabIndex = 1
        Me.txtAddMask.Text = "*.*"
        Me.tipAdd.SetToolTip(Me.txtAddMask, resources.GetString("txtAddMask.ToolTip"))
        '
        'txtAddRegLoc
        '
        Me.txtAddRegLoc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddRegLoc.Location = New System.Drawing.Point(9, 203)
        Me.txtAddRegLoc.Name = "txtAddRegLoc"
        Me.txtAddRegLoc.Size = New System.Drawing.Size(207, 21)
        Me.txtAddRegLoc.TabIndex = 2
        Me.tipAdd.SetToolTip(Me.txtAddRegLoc, resources.GetString("txtAddRegLoc.ToolTip"))
        '
        'txtAddNote
        '
        Me.txtAddNote.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddNote.Location = New System.Drawing.Point(9, 252)
        Me.txtAddNote.Name = "txtAddNote"
        Me.txtAddNote.Size = New System.Drawing.Size(207, 21)
        Me.txtAddNote.TabIndex = 3
        Me.tipAdd.SetToolTip(Me.txtAddNote, "Optional note to be displayed when the entry is detected by SGB.")
        '
        'lblAddNote
        '
        Me.lblAddNote.AutoSize = True
        Me.lblAddNote.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddNote.Location = New System.Drawing.Point(6, 236)
        Me.lblAddNote.Name = "lblAddNote"
        Me.lblAddNote.Size = New System.Drawing.Size(83, 13)
        Me.lblAddNote.TabIndex = 12
        Me.lblAddNote.Text = "Note: (optional)"
        '
        'lblAddRegLoc
        '
        Me.lblAddRegLoc.AutoSize = True
        Me.lblAddRegLoc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddRegLoc.Location = New System.Drawing.Point(6, 187)
        Me.lblAddRegLoc.Name = "lblAddRegLoc"
        Me.lblAddRegLoc.Size = New System.Drawing.Size(143, 13)
        Me.lblAddRegLoc.TabIndex = 11
        Me.lblAddRegLoc.Text = "Registry Location: (optional)"
        '
        'lblAddMask
        '
        Me.lblAddMask.AutoSize = True
        Me.lblAddMask.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddMask.Location = New System.Drawing.Point(6, 138)
        Me.lblAddMask.Name = "lblAddMask"
        Me.lblAddMask.Size = New System.Drawing.Size(35, 13)
        Me.lblAddMask.TabIndex = 10
        Me.lblAddMask.Text = "Mask:"
        '
        'lblAddDataLoc
        '
        Me.lblAddDataLoc.AutoSize = True
        Me.lblAddDataLoc.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddDataLoc.Location = New System.Drawing.Point(6, 58)
        Me.lblAddDataLoc.Name = "lblAddDataLoc"
        Me.lblAddDataLoc.Size = New System.Drawing.Size(78, 13)
        Me.lblAddDataLoc.TabIndex = 9
        Me.lblAddDataLoc.Text = "Save Location:"
        '
        'lblAddAsset
        '
        Me.lblAddAsset.AutoSize = True
        Me.lblAddAsset.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddAsset.Location = New System.Drawing.Point(6, 9)
        Me.lblAddAsset.Name = "lblAddAsset"
        Me.lblAddAsset.Size = New System.Drawing.Size(38, 13)
        Me.lblAddAsset.TabIndex = 8
        Me.lblAddAsset.Text = "Name:"
        '
        'btnAddEntry
        '
        Me.btnAddEntry.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddEntry.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAddEntry.ImageIndex = 0
        Me.btnAddEntry.ImageList = Me.imlAdd
        Me.btnAddEntry.Location = New System.Drawing.Point(8, 279)
        Me.btnAddEntry.Name = "btnAddEntry"
        Me.btnAddEntry.Size = New System.Drawing.Size(75, 25)
        Me.btnAddEntry.TabIndex = 6
        Me.btnAddEntry.TabStop = False
        Me.btnAddEntry.Text = "&Add"
        Me.btnAddEntry.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAddEntry.UseVisualStyleBackColor = True
        '
        'tipAdd
        '
        Me.tipAdd.AutomaticDelay = 1
        Me.tipAdd.AutoPopDelay = 32767
        Me.tipAdd.InitialDelay = 1
        Me.tipAdd.ReshowDelay = 1
        Me.tipAdd.UseAnimation = False
        Me.tipAdd.UseFading = False
        '
        'frmCustom_Add
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(227, 310)
        Me.Controls.Add(Me.btnAddEntry)
        Me.Controls.Add(Me.pctAddDLV)
        Me.Controls.Add(Me.btnAddBrowse)
        Me.Controls.Add(Me.btnAddClear)
        Me.Controls.Add(Me.txtAddAsset)
        Me.Controls.Add(Me.txtAddDataLoc)
        Me.Controls.Add(Me.txtAddMask)
        Me.Controls.Add(Me.txtAddRegLoc)
        Me.Controls.Add(Me.txtAddNote)
        Me.Controls.Add(Me.lblAddNote)
        Me.Controls.Add(Me.lblAddRegLoc)
        Me.Controls.Add(Me.lblAddMask)
        Me.Controls.Add(Me.lblAddDataLoc)
        Me.Controls.Add(Me.lblAddAsset)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCustom_Add"
        Me.Text = "Add Entry"
        CType(Me.pctAddDLV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pctAddDLV As System.Windows.Forms.PictureBox
    Friend WithEvents btnAddBrowse As System.Windows.Forms.Button
    Friend WithEvents btnAddClear As System.Windows.Forms.Button
    Friend WithEvents txtAddAsset As System.Windows.Forms.TextBox
    Friend WithEvents txtAddDataLoc As System.Windows.Forms.TextBox
    Friend WithEvents txtAddMask As System.Windows.Forms.TextBox
    Friend WithEvents txtAddRegLoc As System.Windows.Forms.TextBox
    Friend WithEvents txtAddNote As System.Windows.Forms.TextBox
    Friend WithEvents lblAddNote As System.Windows.Forms.Label
    Friend WithEvents lblAddRegLoc As System.Windows.Forms.Label
    Friend WithEvents lblAddMask As System.Windows.Forms.Label
    Friend WithEvents lblAddDataLoc As System.Windows.Forms.Label
    Friend WithEvents lblAddAsset As System.Windows.Forms.Label
    Friend WithEvents btnAddEntry As System.Windows.Forms.Button
    Friend WithEvents AddBrowse As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents imlAdd As System.Windows.Forms.ImageList
    Friend WithEvents tipAdd As System.Windows.Forms.ToolTip
End Class
