<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.DLDIOptions = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DLDIItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.DLDIItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.DLDIItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.DLDIItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.DLDIItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.DLDIItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.DLDIItem7 = New System.Windows.Forms.ToolStripMenuItem
        Me.DLDIItem8 = New System.Windows.Forms.ToolStripMenuItem
        Me.DLDIItem9 = New System.Windows.Forms.ToolStripMenuItem
        Me.DLDIItem10 = New System.Windows.Forms.ToolStripMenuItem
        Me.DLDIItem11 = New System.Windows.Forms.ToolStripMenuItem
        Me.DLDIItem12 = New System.Windows.Forms.ToolStripMenuItem
        Me.FindNDS = New System.Windows.Forms.OpenFileDialog
        Me.Button7 = New System.Windows.Forms.Button
        Me.OldOptions = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem
        Me.Arm7SwapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SavePacked = New System.Windows.Forms.SaveFileDialog
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.ButtonHelp = New System.Windows.Forms.ToolTip(Me.components)
        Me.DLDIOptions.SuspendLayout()
        Me.OldOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.ForeColor = System.Drawing.Color.Black
        Me.TextBox1.Location = New System.Drawing.Point(46, 7)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(345, 20)
        Me.TextBox1.TabIndex = 1
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Transparent
        Me.Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(335, 33)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(73, 74)
        Me.Button6.TabIndex = 6
        Me.Button6.Text = "Pack"
        Me.Button6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Transparent
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(258, 33)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(73, 74)
        Me.Button5.TabIndex = 5
        Me.Button5.Text = "UnPack"
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Transparent
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(181, 33)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(73, 74)
        Me.Button4.TabIndex = 4
        Me.Button4.Text = "DLDI"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(104, 33)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(73, 74)
        Me.Button3.TabIndex = 3
        Me.Button3.Text = "Trim"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(27, 33)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(73, 74)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Info"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.White
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button1.ContextMenuStrip = Me.DLDIOptions
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Image = My.Resources.dsbuffbrowse
        Me.Button1.Location = New System.Drawing.Point(9, 7)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(31, 20)
        Me.Button1.TabIndex = 0
        Me.Button1.UseVisualStyleBackColor = False
        '
        'DLDIOptions
        '
        Me.DLDIOptions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DLDIItem1, Me.DLDIItem2, Me.DLDIItem3, Me.DLDIItem4, Me.DLDIItem5, Me.DLDIItem6, Me.DLDIItem7, Me.DLDIItem8, Me.DLDIItem9, Me.DLDIItem10, Me.DLDIItem11, Me.DLDIItem12})
        Me.DLDIOptions.Name = "DLDIOptions"
        Me.DLDIOptions.Size = New System.Drawing.Size(171, 268)
        '
        'DLDIItem1
        '
        Me.DLDIItem1.Name = "DLDIItem1"
        Me.DLDIItem1.Size = New System.Drawing.Size(170, 22)
        Me.DLDIItem1.Text = "AceKard+"
        '
        'DLDIItem2
        '
        Me.DLDIItem2.Name = "DLDIItem2"
        Me.DLDIItem2.Size = New System.Drawing.Size(170, 22)
        Me.DLDIItem2.Text = "CycloDS Evo"
        '
        'DLDIItem3
        '
        Me.DLDIItem3.Name = "DLDIItem3"
        Me.DLDIItem3.Size = New System.Drawing.Size(170, 22)
        Me.DLDIItem3.Text = "Datel Games'n'Music"
        '
        'DLDIItem4
        '
        Me.DLDIItem4.Name = "DLDIItem4"
        Me.DLDIItem4.Size = New System.Drawing.Size(170, 22)
        Me.DLDIItem4.Text = "DSLink"
        '
        'DLDIItem5
        '
        Me.DLDIItem5.Name = "DLDIItem5"
        Me.DLDIItem5.Size = New System.Drawing.Size(170, 22)
        Me.DLDIItem5.Text = "DS-Xtreme"
        '
        'DLDIItem6
        '
        Me.DLDIItem6.Name = "DLDIItem6"
        Me.DLDIItem6.Size = New System.Drawing.Size(170, 22)
        Me.DLDIItem6.Text = "EZ Flash 5"
        '
        'DLDIItem7
        '
        Me.DLDIItem7.Name = "DLDIItem7"
        Me.DLDIItem7.Size = New System.Drawing.Size(170, 22)
        Me.DLDIItem7.Text = "G6DS Real"
        '
        'DLDIItem8
        '
        Me.DLDIItem8.Name = "DLDIItem8"
        Me.DLDIItem8.Size = New System.Drawing.Size(170, 22)
        Me.DLDIItem8.Text = "Neoflash MK2 / MK3"
        '
        'DLDIItem9
        '
        Me.DLDIItem9.Name = "DLDIItem9"
        Me.DLDIItem9.Size = New System.Drawing.Size(170, 22)
        Me.DLDIItem9.Text = "Neoflash MK5"
        '
        'DLDIItem10
        '
        Me.DLDIItem10.Name = "DLDIItem10"
        Me.DLDIItem10.Size = New System.Drawing.Size(170, 22)
        Me.DLDIItem10.Text = "Ninja DS"
        '
        'DLDIItem11
        '
        Me.DLDIItem11.Name = "DLDIItem11"
        Me.DLDIItem11.Size = New System.Drawing.Size(170, 22)
        Me.DLDIItem11.Text = "R4 / M3 Simply"
        '
        'DLDIItem12
        '
        Me.DLDIItem12.Name = "DLDIItem12"
        Me.DLDIItem12.Size = New System.Drawing.Size(170, 22)
        Me.DLDIItem12.Text = "SuperCard DS"
        '
        'FindNDS
        '
        Me.FindNDS.DefaultExt = "nds"
        Me.FindNDS.Filter = "NDS Files|*.nds"
        Me.FindNDS.Title = "Find a .nds file"
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.White
        Me.Button7.CausesValidation = False
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.ForeColor = System.Drawing.Color.Black
        Me.Button7.Location = New System.Drawing.Point(413, 33)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(12, 74)
        Me.Button7.TabIndex = 8
        Me.Button7.Text = ">"
        Me.ButtonHelp.SetToolTip(Me.Button7, "Shift buttons to the left.")
        Me.Button7.UseVisualStyleBackColor = False
        '
        'OldOptions
        '
        Me.OldOptions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4, Me.ToolStripSeparator1, Me.ToolStripMenuItem5, Me.ToolStripMenuItem6, Me.ToolStripMenuItem7, Me.Arm7SwapToolStripMenuItem})
        Me.OldOptions.Name = "OldOptions"
        Me.OldOptions.Size = New System.Drawing.Size(129, 120)
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(128, 22)
        Me.ToolStripMenuItem4.Text = "Extras..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(125, 6)
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(128, 22)
        Me.ToolStripMenuItem5.Text = "NDSLdr"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(128, 22)
        Me.ToolStripMenuItem6.Text = "NDSPatch"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(128, 22)
        Me.ToolStripMenuItem7.Text = "CrashMe"
        '
        'Arm7SwapToolStripMenuItem
        '
        Me.Arm7SwapToolStripMenuItem.Name = "Arm7SwapToolStripMenuItem"
        Me.Arm7SwapToolStripMenuItem.Size = New System.Drawing.Size(128, 22)
        Me.Arm7SwapToolStripMenuItem.Text = "Arm7 Swap"
        '
        'SavePacked
        '
        Me.SavePacked.DefaultExt = "nds"
        Me.SavePacked.Filter = "NDS Files|*.nds"
        Me.SavePacked.Title = "Save file..."
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.White
        Me.Button8.CausesValidation = False
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.ForeColor = System.Drawing.Color.Black
        Me.Button8.Location = New System.Drawing.Point(397, 7)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(28, 20)
        Me.Button8.TabIndex = 9
        Me.Button8.Text = "Opt."
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.White
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.ForeColor = System.Drawing.Color.Black
        Me.Button9.Location = New System.Drawing.Point(9, 33)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(13, 74)
        Me.Button9.TabIndex = 10
        Me.Button9.Text = "<"
        Me.ButtonHelp.SetToolTip(Me.Button9, "Shift buttons to the right.")
        Me.Button9.UseVisualStyleBackColor = False
        '
        'ButtonHelp
        '
        Me.ButtonHelp.AutomaticDelay = 1500
        Me.ButtonHelp.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ButtonHelp.ToolTipTitle = "Action Info"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(436, 117)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button6)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "d s b u f f - 0.5"
        Me.DLDIOptions.ResumeLayout(False)
        Me.OldOptions.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents DLDIOptions As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DLDIItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DLDIItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DLDIItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FindNDS As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents OldOptions As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SavePacked As System.Windows.Forms.SaveFileDialog
    Friend WithEvents DLDIItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DLDIItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DLDIItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DLDIItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DLDIItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DLDIItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DLDIItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DLDIItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DLDIItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Arm7SwapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents ButtonHelp As System.Windows.Forms.ToolTip

End Class
