<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIgnore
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIgnore))
        Me.lstCurrent = New System.Windows.Forms.CheckedListBox()
        Me.lstIgnored = New System.Windows.Forms.CheckedListBox()
        Me.lblCurrentAssets = New System.Windows.Forms.Label()
        Me.lblIgnoredAssets = New System.Windows.Forms.Label()
        Me.btnAddIgnore = New System.Windows.Forms.Button()
        Me.imlIgnore = New System.Windows.Forms.ImageList(Me.components)
        Me.btnRemoveIgnore = New System.Windows.Forms.Button()
        Me.btnCurrentSelectAll = New System.Windows.Forms.Button()
        Me.btnCurrentSelectNone = New System.Windows.Forms.Button()
        Me.btnIgnoredSelectNone = New System.Windows.Forms.Button()
        Me.btnIgnoredSelectAll = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lstCurrent
        '
        Me.lstCurrent.CheckOnClick = True
        Me.lstCurrent.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCurrent.FormattingEnabled = True
        Me.lstCurrent.HorizontalScrollbar = True
        Me.lstCurrent.Location = New System.Drawing.Point(12, 26)
        Me.lstCurrent.Name = "lstCurrent"
        Me.lstCurrent.Size = New System.Drawing.Size(269, 228)
        Me.lstCurrent.Sorted = True
        Me.lstCurrent.TabIndex = 0
        '
        'lstIgnored
        '
        Me.lstIgnored.CheckOnClick = True
        Me.lstIgnored.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstIgnored.FormattingEnabled = True
        Me.lstIgnored.HorizontalScrollbar = True
        Me.lstIgnored.Location = New System.Drawing.Point(287, 26)
        Me.lstIgnored.Name = "lstIgnored"
        Me.lstIgnored.Size = New System.Drawing.Size(269, 228)
        Me.lstIgnored.Sorted = True
        Me.lstIgnored.TabIndex = 1
        '
        'lblCurrentAssets
        '
        Me.lblCurrentAssets.AutoSize = True
        Me.lblCurrentAssets.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentAssets.Location = New System.Drawing.Point(9, 9)
        Me.lblCurrentAssets.Name = "lblCurrentAssets"
        Me.lblCurrentAssets.Size = New System.Drawing.Size(102, 14)
        Me.lblCurrentAssets.TabIndex = 54
        Me.lblCurrentAssets.Text = "Current Assets:"
        '
        'lblIgnoredAssets
        '
        Me.lblIgnoredAssets.AutoSize = True
        Me.lblIgnoredAssets.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIgnoredAssets.Location = New System.Drawing.Point(284, 9)
        Me.lblIgnoredAssets.Name = "lblIgnoredAssets"
        Me.lblIgnoredAssets.Size = New System.Drawing.Size(104, 14)
        Me.lblIgnoredAssets.TabIndex = 55
        Me.lblIgnoredAssets.Text = "Ignored Assets:"
        '
        'btnAddIgnore
        '
        Me.btnAddIgnore.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddIgnore.ImageIndex = 3
        Me.btnAddIgnore.ImageList = Me.imlIgnore
        Me.btnAddIgnore.Location = New System.Drawing.Point(214, 260)
        Me.btnAddIgnore.Name = "btnAddIgnore"
        Me.btnAddIgnore.Size = New System.Drawing.Size(67, 36)
        Me.btnAddIgnore.TabIndex = 4
        Me.btnAddIgnore.TabStop = False
        Me.btnAddIgnore.Text = "Move"
        Me.btnAddIgnore.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAddIgnore.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnAddIgnore.UseVisualStyleBackColor = True
        '
        'imlIgnore
        '
        Me.imlIgnore.ImageStream = CType(resources.GetObject("imlIgnore.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlIgnore.TransparentColor = System.Drawing.Color.Transparent
        Me.imlIgnore.Images.SetKeyName(0, "select all.png")
        Me.imlIgnore.Images.SetKeyName(1, "select none.png")
        Me.imlIgnore.Images.SetKeyName(2, "left.png")
        Me.imlIgnore.Images.SetKeyName(3, "right.png")
        '
        'btnRemoveIgnore
        '
        Me.btnRemoveIgnore.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveIgnore.ImageIndex = 2
        Me.btnRemoveIgnore.ImageList = Me.imlIgnore
        Me.btnRemoveIgnore.Location = New System.Drawing.Point(287, 260)
        Me.btnRemoveIgnore.Name = "btnRemoveIgnore"
        Me.btnRemoveIgnore.Size = New System.Drawing.Size(67, 36)
        Me.btnRemoveIgnore.TabIndex = 5
        Me.btnRemoveIgnore.TabStop = False
        Me.btnRemoveIgnore.Text = "Move"
        Me.btnRemoveIgnore.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRemoveIgnore.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnRemoveIgnore.UseVisualStyleBackColor = True
        '
        'btnCurrentSelectAll
        '
        Me.btnCurrentSelectAll.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCurrentSelectAll.ImageKey = "select all.png"
        Me.btnCurrentSelectAll.ImageList = Me.imlIgnore
        Me.btnCurrentSelectAll.Location = New System.Drawing.Point(12, 260)
        Me.btnCurrentSelectAll.Name = "btnCurrentSelectAll"
        Me.btnCurrentSelectAll.Size = New System.Drawing.Size(95, 36)
        Me.btnCurrentSelectAll.TabIndex = 2
        Me.btnCurrentSelectAll.TabStop = False
        Me.btnCurrentSelectAll.Text = "Select All"
        Me.btnCurrentSelectAll.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCurrentSelectAll.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnCurrentSelectAll.UseVisualStyleBackColor = True
        '
        'btnCurrentSelectNone
        '
        Me.btnCurrentSelectNone.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCurrentSelectNone.ImageKey = "select none.png"
        Me.btnCurrentSelectNone.ImageList = Me.imlIgnore
        Me.btnCurrentSelectNone.Location = New System.Drawing.Point(113, 260)
        Me.btnCurrentSelectNone.Name = "btnCurrentSelectNone"
        Me.btnCurrentSelectNone.Size = New System.Drawing.Size(95, 36)
        Me.btnCurrentSelectNone.TabIndex = 3
        Me.btnCurrentSelectNone.TabStop = False
        Me.btnCurrentSelectNone.Text = "Select None"
        Me.btnCurrentSelectNone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCurrentSelectNone.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnCurrentSelectNone.UseVisualStyleBackColor = True
        '
        'btnIgnoredSelectNone
        '
        Me.btnIgnoredSelectNone.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIgnoredSelectNone.ImageKey = "select none.png"
        Me.btnIgnoredSelectNone.ImageList = Me.imlIgnore
        Me.btnIgnoredSelectNone.Location = New System.Drawing.Point(360, 260)
        Me.btnIgnoredSelectNone.Name = "btnIgnoredSelectNone"
        Me.btnIgnoredSelectNone.Size = New System.Drawing.Size(95, 36)
        Me.btnIgnoredSelectNone.TabIndex = 6
        Me.btnIgnoredSelectNone.TabStop = False
        Me.btnIgnoredSelectNone.Text = "Select None"
        Me.btnIgnoredSelectNone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnIgnoredSelectNone.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnIgnoredSelectNone.UseVisualStyleBackColor = True
        '
        'btnIgnoredSelectAll
        '
        Me.btnIgnoredSelectAll.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIgnoredSelectAll.ImageKey = "select all.png"
        Me.btnIgnoredSelectAll.ImageList = Me.imlIgnore
        Me.btnIgnoredSelectAll.Location = New System.Drawing.Point(461, 260)
        Me.btnIgnoredSelectAll.Name = "btnIgnoredSelectAll"
        Me.btnIgnoredSelectAll.Size = New System.Drawing.Size(95, 36)
        Me.btnIgnoredSelectAll.TabIndex = 7
        Me.btnIgnoredSelectAll.TabStop = False
        Me.btnIgnoredSelectAll.Text = "Select All"
        Me.btnIgnoredSelectAll.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnIgnoredSelectAll.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnIgnoredSelectAll.UseVisualStyleBackColor = True
        '
        'frmIgnore
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(569, 307)
        Me.Controls.Add(Me.btnIgnoredSelectNone)
        Me.Controls.Add(Me.btnIgnoredSelectAll)
        Me.Controls.Add(Me.btnCurrentSelectNone)
        Me.Controls.Add(Me.btnCurrentSelectAll)
        Me.Controls.Add(Me.btnRemoveIgnore)
        Me.Controls.Add(Me.btnAddIgnore)
        Me.Controls.Add(Me.lblIgnoredAssets)
        Me.Controls.Add(Me.lblCurrentAssets)
        Me.Controls.Add(Me.lstIgnored)
        Me.Controls.Add(Me.lstCurrent)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmIgnore"
        Me.Text = "Ignore List"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lstCurrent As System.Windows.Forms.CheckedListBox
    Friend WithEvents lstIgnored As System.Windows.Forms.CheckedListBox
    Friend WithEvents lblCurrentAssets As System.Windows.Forms.Label
    Friend WithEvents lblIgnoredAssets As System.Windows.Forms.Label
    Friend WithEvents btnAddIgnore As System.Windows.Forms.Button
    Friend WithEvents btnRemoveIgnore As System.Windows.Forms.Button
    Friend WithEvents btnCurrentSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnCurrentSelectNone As System.Windows.Forms.Button
    Friend WithEvents btnIgnoredSelectNone As System.Windows.Forms.Button
    Friend WithEvents btnIgnoredSelectAll As System.Windows.Forms.Button
    Friend WithEvents imlIgnore As System.Windows.Forms.ImageList
End Class
