<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCustom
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCustom))
        Me.tipAddCustom = New System.Windows.Forms.ToolTip(Me.components)
        Me.CustomBrowse = New System.Windows.Forms.FolderBrowserDialog()
        Me.imlCustom = New System.Windows.Forms.ImageList(Me.components)
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.lstCustomEntries = New System.Windows.Forms.ListBox()
        Me.btnClearAll = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.lblCustomAssets = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'imlCustom
        '
        Me.imlCustom.ImageStream = CType(resources.GetObject("imlCustom.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlCustom.TransparentColor = System.Drawing.Color.Transparent
        Me.imlCustom.Images.SetKeyName(0, "add.png")
        Me.imlCustom.Images.SetKeyName(1, "edit.png")
        Me.imlCustom.Images.SetKeyName(2, "remove.png")
        Me.imlCustom.Images.SetKeyName(3, "eraser.png")
        '
        'btnAdd
        '
        Me.btnAdd.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAdd.ImageIndex = 0
        Me.btnAdd.ImageList = Me.imlCustom
        Me.btnAdd.Location = New System.Drawing.Point(193, 26)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(143, 49)
        Me.btnAdd.TabIndex = 0
        Me.btnAdd.TabStop = False
        Me.btnAdd.Text = "&Add Entry"
        Me.btnAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.Enabled = False
        Me.btnEdit.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEdit.ImageIndex = 1
        Me.btnEdit.ImageList = Me.imlCustom
        Me.btnEdit.Location = New System.Drawing.Point(193, 81)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(143, 49)
        Me.btnEdit.TabIndex = 1
        Me.btnEdit.TabStop = False
        Me.btnEdit.Text = "&Edit Entry"
        Me.btnEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'lstCustomEntries
        '
        Me.lstCustomEntries.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCustomEntries.FormattingEnabled = True
        Me.lstCustomEntries.HorizontalScrollbar = True
        Me.lstCustomEntries.Location = New System.Drawing.Point(12, 28)
        Me.lstCustomEntries.Name = "lstCustomEntries"
        Me.lstCustomEntries.Size = New System.Drawing.Size(170, 264)
        Me.lstCustomEntries.TabIndex = 4
        '
        'btnClearAll
        '
        Me.btnClearAll.Enabled = False
        Me.btnClearAll.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearAll.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClearAll.ImageIndex = 3
        Me.btnClearAll.ImageList = Me.imlCustom
        Me.btnClearAll.Location = New System.Drawing.Point(193, 243)
        Me.btnClearAll.Name = "btnClearAll"
        Me.btnClearAll.Size = New System.Drawing.Size(143, 49)
        Me.btnClearAll.TabIndex = 3
        Me.btnClearAll.TabStop = False
        Me.btnClearAll.Text = "Clear All Entries"
        Me.btnClearAll.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnClearAll.UseVisualStyleBackColor = True
        '
        'btnRemove
        '
        Me.btnRemove.Enabled = False
        Me.btnRemove.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemove.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRemove.ImageIndex = 2
        Me.btnRemove.ImageList = Me.imlCustom
        Me.btnRemove.Location = New System.Drawing.Point(193, 188)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(143, 49)
        Me.btnRemove.TabIndex = 2
        Me.btnRemove.TabStop = False
        Me.btnRemove.Text = "&Remove Selected"
        Me.btnRemove.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'lblCustomAssets
        '
        Me.lblCustomAssets.AutoSize = True
        Me.lblCustomAssets.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustomAssets.Location = New System.Drawing.Point(9, 10)
        Me.lblCustomAssets.Name = "lblCustomAssets"
        Me.lblCustomAssets.Size = New System.Drawing.Size(102, 14)
        Me.lblCustomAssets.TabIndex = 53
        Me.lblCustomAssets.Text = "Custom Assets:"
        '
        'frmCustom
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(347, 305)
        Me.Controls.Add(Me.lblCustomAssets)
        Me.Controls.Add(Me.lstCustomEntries)
        Me.Controls.Add(Me.btnClearAll)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnAdd)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCustom"
        Me.Text = "Add Custom Entries"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tipAddCustom As System.Windows.Forms.ToolTip
    Friend WithEvents CustomBrowse As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents lstCustomEntries As System.Windows.Forms.ListBox
    Friend WithEvents btnClearAll As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents imlCustom As System.Windows.Forms.ImageList
    Friend WithEvents lblCustomAssets As System.Windows.Forms.Label
End Class
