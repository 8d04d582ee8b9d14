<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmmain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmmain))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnclear = New System.Windows.Forms.Button
        Me.btnadd = New System.Windows.Forms.Button
        Me.btnedit = New System.Windows.Forms.Button
        Me.btndelete = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtname = New System.Windows.Forms.TextBox
        Me.btnsearch = New System.Windows.Forms.Button
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.btnsettings = New System.Windows.Forms.Button
        Me.btnload = New System.Windows.Forms.Button
        Me.btnsave = New System.Windows.Forms.Button
        Me.btnghoreh = New System.Windows.Forms.Button
        Me.txtsearch = New System.Windows.Forms.TextBox
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.btnclear)
        Me.GroupBox2.Controls.Add(Me.btnadd)
        Me.GroupBox2.Controls.Add(Me.btnedit)
        Me.GroupBox2.Controls.Add(Me.btndelete)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtname)
        Me.GroupBox2.Location = New System.Drawing.Point(6, -1)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(147, 207)
        Me.GroupBox2.TabIndex = 23
        Me.GroupBox2.TabStop = False
        '
        'btnclear
        '
        Me.btnclear.BackColor = System.Drawing.Color.White
        Me.btnclear.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btnclear.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Cyan
        Me.btnclear.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightCyan
        Me.btnclear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnclear.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnclear.Image = My.Resources.pagetextdelete
        Me.btnclear.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnclear.Location = New System.Drawing.Point(26, 172)
        Me.btnclear.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnclear.Name = "btnclear"
        Me.btnclear.Size = New System.Drawing.Size(89, 28)
        Me.btnclear.TabIndex = 6
        Me.btnclear.Text = " Clear List"
        Me.btnclear.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnclear.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnclear.UseVisualStyleBackColor = False
        '
        'btnadd
        '
        Me.btnadd.BackColor = System.Drawing.Color.White
        Me.btnadd.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btnadd.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Cyan
        Me.btnadd.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightCyan
        Me.btnadd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnadd.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnadd.Image = My.Resources.add316
        Me.btnadd.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnadd.Location = New System.Drawing.Point(27, 64)
        Me.btnadd.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnadd.Name = "btnadd"
        Me.btnadd.Size = New System.Drawing.Size(88, 28)
        Me.btnadd.TabIndex = 2
        Me.btnadd.Text = "       Add"
        Me.btnadd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnadd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnadd.UseVisualStyleBackColor = False
        '
        'btnedit
        '
        Me.btnedit.BackColor = System.Drawing.Color.White
        Me.btnedit.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btnedit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Cyan
        Me.btnedit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightCyan
        Me.btnedit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnedit.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnedit.Image = My.Resources.edit3
        Me.btnedit.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnedit.Location = New System.Drawing.Point(27, 100)
        Me.btnedit.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnedit.Name = "btnedit"
        Me.btnedit.Size = New System.Drawing.Size(88, 28)
        Me.btnedit.TabIndex = 3
        Me.btnedit.Text = "       Edit"
        Me.btnedit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnedit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnedit.UseVisualStyleBackColor = False
        '
        'btndelete
        '
        Me.btndelete.BackColor = System.Drawing.Color.White
        Me.btndelete.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btndelete.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Cyan
        Me.btndelete.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightCyan
        Me.btndelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btndelete.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btndelete.Image = My.Resources.delete
        Me.btndelete.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btndelete.Location = New System.Drawing.Point(27, 136)
        Me.btndelete.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btndelete.Name = "btndelete"
        Me.btndelete.Size = New System.Drawing.Size(88, 28)
        Me.btndelete.TabIndex = 4
        Me.btndelete.Text = "    Delete"
        Me.btndelete.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btndelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btndelete.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(9, 12)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 16)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Name"
        '
        'txtname
        '
        Me.txtname.Location = New System.Drawing.Point(7, 33)
        Me.txtname.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtname.MaxLength = 50
        Me.txtname.Name = "txtname"
        Me.txtname.Size = New System.Drawing.Size(132, 23)
        Me.txtname.TabIndex = 0
        '
        'btnsearch
        '
        Me.btnsearch.BackColor = System.Drawing.Color.White
        Me.btnsearch.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btnsearch.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Cyan
        Me.btnsearch.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightCyan
        Me.btnsearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnsearch.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsearch.Image = My.Resources.search16
        Me.btnsearch.Location = New System.Drawing.Point(120, 209)
        Me.btnsearch.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnsearch.Name = "btnsearch"
        Me.btnsearch.Size = New System.Drawing.Size(34, 25)
        Me.btnsearch.TabIndex = 5
        Me.btnsearch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnsearch.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnsearch.UseVisualStyleBackColor = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(159, 40)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(246, 244)
        Me.DataGridView1.TabIndex = 25
        Me.DataGridView1.TabStop = False
        '
        'btnsettings
        '
        Me.btnsettings.BackColor = System.Drawing.Color.White
        Me.btnsettings.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btnsettings.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Cyan
        Me.btnsettings.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightCyan
        Me.btnsettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnsettings.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsettings.Image = My.Resources.options
        Me.btnsettings.Location = New System.Drawing.Point(327, 7)
        Me.btnsettings.Name = "btnsettings"
        Me.btnsettings.Size = New System.Drawing.Size(78, 28)
        Me.btnsettings.TabIndex = 9
        Me.btnsettings.Text = "Settings"
        Me.btnsettings.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnsettings.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnsettings.UseVisualStyleBackColor = False
        '
        'btnload
        '
        Me.btnload.BackColor = System.Drawing.Color.White
        Me.btnload.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btnload.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Cyan
        Me.btnload.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightCyan
        Me.btnload.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnload.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnload.Image = My.Resources.open16
        Me.btnload.Location = New System.Drawing.Point(159, 7)
        Me.btnload.Name = "btnload"
        Me.btnload.Size = New System.Drawing.Size(78, 28)
        Me.btnload.TabIndex = 8
        Me.btnload.Text = "   Open"
        Me.btnload.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnload.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnload.UseVisualStyleBackColor = False
        '
        'btnsave
        '
        Me.btnsave.BackColor = System.Drawing.Color.White
        Me.btnsave.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btnsave.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Cyan
        Me.btnsave.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightCyan
        Me.btnsave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnsave.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsave.Image = My.Resources.save16
        Me.btnsave.Location = New System.Drawing.Point(243, 7)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(78, 28)
        Me.btnsave.TabIndex = 8
        Me.btnsave.Text = "    Save"
        Me.btnsave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnsave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnsave.UseVisualStyleBackColor = False
        '
        'btnghoreh
        '
        Me.btnghoreh.BackColor = System.Drawing.Color.White
        Me.btnghoreh.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btnghoreh.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Cyan
        Me.btnghoreh.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightCyan
        Me.btnghoreh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnghoreh.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnghoreh.Image = My.Resources.draw
        Me.btnghoreh.Location = New System.Drawing.Point(6, 239)
        Me.btnghoreh.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnghoreh.Name = "btnghoreh"
        Me.btnghoreh.Size = New System.Drawing.Size(147, 45)
        Me.btnghoreh.TabIndex = 7
        Me.btnghoreh.Text = "  Draw Now!"
        Me.btnghoreh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnghoreh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnghoreh.UseVisualStyleBackColor = False
        '
        'txtsearch
        '
        Me.txtsearch.Location = New System.Drawing.Point(7, 210)
        Me.txtsearch.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtsearch.MaxLength = 50
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.Size = New System.Drawing.Size(107, 23)
        Me.txtsearch.TabIndex = 26
        '
        'frmmain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(411, 290)
        Me.Controls.Add(Me.txtsearch)
        Me.Controls.Add(Me.btnsettings)
        Me.Controls.Add(Me.btnload)
        Me.Controls.Add(Me.btnsearch)
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnghoreh)
        Me.Controls.Add(Me.DataGridView1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.Name = "frmmain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Visual Randomizer"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnadd As System.Windows.Forms.Button
    Friend WithEvents btnedit As System.Windows.Forms.Button
    Friend WithEvents btndelete As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtname As System.Windows.Forms.TextBox
    Friend WithEvents btnghoreh As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnsearch As System.Windows.Forms.Button
    Friend WithEvents btnload As System.Windows.Forms.Button
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btnsettings As System.Windows.Forms.Button
    Friend WithEvents btnclear As System.Windows.Forms.Button
    Friend WithEvents txtsearch As System.Windows.Forms.TextBox

End Class
