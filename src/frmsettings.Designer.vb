<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmsettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmsettings))
        Me.btnreset = New System.Windows.Forms.Button()
        Me.btncolor = New System.Windows.Forms.Button()
        Me.btnsavesettings = New System.Windows.Forms.Button()
        Me.btnfont = New System.Windows.Forms.Button()
        Me.btnbackground = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnreset
        '
        Me.btnreset.BackColor = System.Drawing.Color.White
        Me.btnreset.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btnreset.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Cyan
        Me.btnreset.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightCyan
        Me.btnreset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnreset.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnreset.Image = My.Resources.Resources.reset16
        Me.btnreset.Location = New System.Drawing.Point(488, 5)
        Me.btnreset.Name = "btnreset"
        Me.btnreset.Size = New System.Drawing.Size(69, 28)
        Me.btnreset.TabIndex = 36
        Me.btnreset.Text = " Reset"
        Me.btnreset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnreset.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnreset.UseVisualStyleBackColor = False
        '
        'btncolor
        '
        Me.btncolor.BackColor = System.Drawing.Color.White
        Me.btncolor.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btncolor.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Cyan
        Me.btncolor.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightCyan
        Me.btncolor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btncolor.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btncolor.Image = My.Resources.Resources.color16
        Me.btncolor.Location = New System.Drawing.Point(153, 5)
        Me.btncolor.Name = "btncolor"
        Me.btncolor.Size = New System.Drawing.Size(69, 28)
        Me.btncolor.TabIndex = 7
        Me.btncolor.Text = " Color"
        Me.btncolor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btncolor.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btncolor.UseVisualStyleBackColor = False
        '
        'btnsavesettings
        '
        Me.btnsavesettings.BackColor = System.Drawing.Color.White
        Me.btnsavesettings.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btnsavesettings.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Cyan
        Me.btnsavesettings.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightCyan
        Me.btnsavesettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnsavesettings.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsavesettings.Image = My.Resources.Resources.ok16
        Me.btnsavesettings.Location = New System.Drawing.Point(413, 5)
        Me.btnsavesettings.Name = "btnsavesettings"
        Me.btnsavesettings.Size = New System.Drawing.Size(69, 28)
        Me.btnsavesettings.TabIndex = 8
        Me.btnsavesettings.Text = " Save"
        Me.btnsavesettings.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnsavesettings.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnsavesettings.UseVisualStyleBackColor = False
        '
        'btnfont
        '
        Me.btnfont.BackColor = System.Drawing.Color.White
        Me.btnfont.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btnfont.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Cyan
        Me.btnfont.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightCyan
        Me.btnfont.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnfont.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnfont.Image = My.Resources.Resources.font16
        Me.btnfont.Location = New System.Drawing.Point(78, 5)
        Me.btnfont.Name = "btnfont"
        Me.btnfont.Size = New System.Drawing.Size(69, 28)
        Me.btnfont.TabIndex = 6
        Me.btnfont.Text = " Font"
        Me.btnfont.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnfont.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnfont.UseVisualStyleBackColor = False
        '
        'btnbackground
        '
        Me.btnbackground.BackColor = System.Drawing.Color.White
        Me.btnbackground.FlatAppearance.BorderColor = System.Drawing.Color.Gainsboro
        Me.btnbackground.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Cyan
        Me.btnbackground.FlatAppearance.MouseOverBackColor = System.Drawing.Color.LightCyan
        Me.btnbackground.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnbackground.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnbackground.Image = My.Resources.Resources.image16
        Me.btnbackground.Location = New System.Drawing.Point(3, 5)
        Me.btnbackground.Name = "btnbackground"
        Me.btnbackground.Size = New System.Drawing.Size(69, 28)
        Me.btnbackground.TabIndex = 5
        Me.btnbackground.Text = "Image"
        Me.btnbackground.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnbackground.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnbackground.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(245, 134)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 16)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "Winner"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.btnbackground)
        Me.Panel1.Controls.Add(Me.btnfont)
        Me.Panel1.Controls.Add(Me.btnreset)
        Me.Panel1.Controls.Add(Me.btncolor)
        Me.Panel1.Controls.Add(Me.btnsavesettings)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 313)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(560, 36)
        Me.Panel1.TabIndex = 38
        '
        'frmsettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 349)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimizeBox = False
        Me.Name = "frmsettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Settings"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnbackground As System.Windows.Forms.Button
    Friend WithEvents btnsavesettings As System.Windows.Forms.Button
    Friend WithEvents btncolor As System.Windows.Forms.Button
    Friend WithEvents btnfont As System.Windows.Forms.Button
    Friend WithEvents btnreset As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel


End Class
