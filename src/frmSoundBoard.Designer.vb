<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSoundBoard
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
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.DragDropButton12 = New SuperSoundboard.DragDropButton()
        Me.DragDropButton11 = New SuperSoundboard.DragDropButton()
        Me.DragDropButton10 = New SuperSoundboard.DragDropButton()
        Me.DragDropButton9 = New SuperSoundboard.DragDropButton()
        Me.DragDropButton8 = New SuperSoundboard.DragDropButton()
        Me.DragDropButton7 = New SuperSoundboard.DragDropButton()
        Me.DragDropButton6 = New SuperSoundboard.DragDropButton()
        Me.DragDropButton5 = New SuperSoundboard.DragDropButton()
        Me.DragDropButton4 = New SuperSoundboard.DragDropButton()
        Me.DragDropButton3 = New SuperSoundboard.DragDropButton()
        Me.DragDropButton2 = New SuperSoundboard.DragDropButton()
        Me.DragDropButton1 = New SuperSoundboard.DragDropButton()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.LinkColor = System.Drawing.Color.Red
        Me.LinkLabel1.Location = New System.Drawing.Point(488, 9)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(25, 13)
        Me.LinkLabel1.TabIndex = 13
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "quit"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(457, 9)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(25, 13)
        Me.LinkLabel2.TabIndex = 14
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "min"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 13)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "super soundboard"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.Location = New System.Drawing.Point(417, 9)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(34, 13)
        Me.LinkLabel4.TabIndex = 17
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "about"
        '
        'TrackBar1
        '
        Me.TrackBar1.LargeChange = 2
        Me.TrackBar1.Location = New System.Drawing.Point(468, 29)
        Me.TrackBar1.Maximum = 100
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrackBar1.Size = New System.Drawing.Size(45, 228)
        Me.TrackBar1.TabIndex = 18
        Me.TrackBar1.TickFrequency = 10
        Me.TrackBar1.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'DragDropButton12
        '
        Me.DragDropButton12._LFN = Nothing
        Me.DragDropButton12._SFN = Nothing
        Me.DragDropButton12._VOL = 0
        Me.DragDropButton12.AllowDrop = True
        Me.DragDropButton12.BackColor = System.Drawing.Color.DarkGray
        Me.DragDropButton12.FlatAppearance.BorderSize = 0
        Me.DragDropButton12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DragDropButton12.Location = New System.Drawing.Point(240, 224)
        Me.DragDropButton12.Name = "DragDropButton12"
        Me.DragDropButton12.Size = New System.Drawing.Size(222, 33)
        Me.DragDropButton12.SoundFile = Nothing
        Me.DragDropButton12.TabIndex = 12
        Me.DragDropButton12.UseVisualStyleBackColor = True
        '
        'DragDropButton11
        '
        Me.DragDropButton11._LFN = Nothing
        Me.DragDropButton11._SFN = Nothing
        Me.DragDropButton11._VOL = 0
        Me.DragDropButton11.AllowDrop = True
        Me.DragDropButton11.BackColor = System.Drawing.Color.DarkGray
        Me.DragDropButton11.FlatAppearance.BorderSize = 0
        Me.DragDropButton11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DragDropButton11.Location = New System.Drawing.Point(12, 224)
        Me.DragDropButton11.Name = "DragDropButton11"
        Me.DragDropButton11.Size = New System.Drawing.Size(222, 33)
        Me.DragDropButton11.SoundFile = Nothing
        Me.DragDropButton11.TabIndex = 11
        Me.DragDropButton11.UseVisualStyleBackColor = True
        '
        'DragDropButton10
        '
        Me.DragDropButton10._LFN = Nothing
        Me.DragDropButton10._SFN = Nothing
        Me.DragDropButton10._VOL = 0
        Me.DragDropButton10.AllowDrop = True
        Me.DragDropButton10.BackColor = System.Drawing.Color.DarkGray
        Me.DragDropButton10.FlatAppearance.BorderSize = 0
        Me.DragDropButton10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DragDropButton10.Location = New System.Drawing.Point(240, 185)
        Me.DragDropButton10.Name = "DragDropButton10"
        Me.DragDropButton10.Size = New System.Drawing.Size(222, 33)
        Me.DragDropButton10.SoundFile = Nothing
        Me.DragDropButton10.TabIndex = 10
        Me.DragDropButton10.UseVisualStyleBackColor = True
        '
        'DragDropButton9
        '
        Me.DragDropButton9._LFN = Nothing
        Me.DragDropButton9._SFN = Nothing
        Me.DragDropButton9._VOL = 0
        Me.DragDropButton9.AllowDrop = True
        Me.DragDropButton9.BackColor = System.Drawing.Color.DarkGray
        Me.DragDropButton9.FlatAppearance.BorderSize = 0
        Me.DragDropButton9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DragDropButton9.Location = New System.Drawing.Point(12, 185)
        Me.DragDropButton9.Name = "DragDropButton9"
        Me.DragDropButton9.Size = New System.Drawing.Size(222, 33)
        Me.DragDropButton9.SoundFile = Nothing
        Me.DragDropButton9.TabIndex = 9
        Me.DragDropButton9.UseVisualStyleBackColor = True
        '
        'DragDropButton8
        '
        Me.DragDropButton8._LFN = Nothing
        Me.DragDropButton8._SFN = Nothing
        Me.DragDropButton8._VOL = 0
        Me.DragDropButton8.AllowDrop = True
        Me.DragDropButton8.BackColor = System.Drawing.Color.DarkGray
        Me.DragDropButton8.FlatAppearance.BorderSize = 0
        Me.DragDropButton8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DragDropButton8.Location = New System.Drawing.Point(240, 146)
        Me.DragDropButton8.Name = "DragDropButton8"
        Me.DragDropButton8.Size = New System.Drawing.Size(222, 33)
        Me.DragDropButton8.SoundFile = Nothing
        Me.DragDropButton8.TabIndex = 8
        Me.DragDropButton8.UseVisualStyleBackColor = True
        '
        'DragDropButton7
        '
        Me.DragDropButton7._LFN = Nothing
        Me.DragDropButton7._SFN = Nothing
        Me.DragDropButton7._VOL = 0
        Me.DragDropButton7.AllowDrop = True
        Me.DragDropButton7.BackColor = System.Drawing.Color.DarkGray
        Me.DragDropButton7.FlatAppearance.BorderSize = 0
        Me.DragDropButton7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DragDropButton7.Location = New System.Drawing.Point(12, 146)
        Me.DragDropButton7.Name = "DragDropButton7"
        Me.DragDropButton7.Size = New System.Drawing.Size(222, 33)
        Me.DragDropButton7.SoundFile = Nothing
        Me.DragDropButton7.TabIndex = 7
        Me.DragDropButton7.UseVisualStyleBackColor = True
        '
        'DragDropButton6
        '
        Me.DragDropButton6._LFN = Nothing
        Me.DragDropButton6._SFN = Nothing
        Me.DragDropButton6._VOL = 0
        Me.DragDropButton6.AllowDrop = True
        Me.DragDropButton6.BackColor = System.Drawing.Color.DarkGray
        Me.DragDropButton6.FlatAppearance.BorderSize = 0
        Me.DragDropButton6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DragDropButton6.Location = New System.Drawing.Point(240, 107)
        Me.DragDropButton6.Name = "DragDropButton6"
        Me.DragDropButton6.Size = New System.Drawing.Size(222, 33)
        Me.DragDropButton6.SoundFile = Nothing
        Me.DragDropButton6.TabIndex = 6
        Me.DragDropButton6.UseVisualStyleBackColor = True
        '
        'DragDropButton5
        '
        Me.DragDropButton5._LFN = Nothing
        Me.DragDropButton5._SFN = Nothing
        Me.DragDropButton5._VOL = 0
        Me.DragDropButton5.AllowDrop = True
        Me.DragDropButton5.BackColor = System.Drawing.Color.DarkGray
        Me.DragDropButton5.FlatAppearance.BorderSize = 0
        Me.DragDropButton5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DragDropButton5.Location = New System.Drawing.Point(12, 107)
        Me.DragDropButton5.Name = "DragDropButton5"
        Me.DragDropButton5.Size = New System.Drawing.Size(222, 33)
        Me.DragDropButton5.SoundFile = Nothing
        Me.DragDropButton5.TabIndex = 5
        Me.DragDropButton5.UseVisualStyleBackColor = True
        '
        'DragDropButton4
        '
        Me.DragDropButton4._LFN = Nothing
        Me.DragDropButton4._SFN = Nothing
        Me.DragDropButton4._VOL = 0
        Me.DragDropButton4.AllowDrop = True
        Me.DragDropButton4.BackColor = System.Drawing.Color.DarkGray
        Me.DragDropButton4.FlatAppearance.BorderSize = 0
        Me.DragDropButton4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DragDropButton4.Location = New System.Drawing.Point(240, 68)
        Me.DragDropButton4.Name = "DragDropButton4"
        Me.DragDropButton4.Size = New System.Drawing.Size(222, 33)
        Me.DragDropButton4.SoundFile = Nothing
        Me.DragDropButton4.TabIndex = 4
        Me.DragDropButton4.UseVisualStyleBackColor = True
        '
        'DragDropButton3
        '
        Me.DragDropButton3._LFN = Nothing
        Me.DragDropButton3._SFN = Nothing
        Me.DragDropButton3._VOL = 0
        Me.DragDropButton3.AllowDrop = True
        Me.DragDropButton3.BackColor = System.Drawing.Color.DarkGray
        Me.DragDropButton3.FlatAppearance.BorderSize = 0
        Me.DragDropButton3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DragDropButton3.Location = New System.Drawing.Point(12, 68)
        Me.DragDropButton3.Name = "DragDropButton3"
        Me.DragDropButton3.Size = New System.Drawing.Size(222, 33)
        Me.DragDropButton3.SoundFile = Nothing
        Me.DragDropButton3.TabIndex = 3
        Me.DragDropButton3.UseVisualStyleBackColor = True
        '
        'DragDropButton2
        '
        Me.DragDropButton2._LFN = Nothing
        Me.DragDropButton2._SFN = Nothing
        Me.DragDropButton2._VOL = 0
        Me.DragDropButton2.AllowDrop = True
        Me.DragDropButton2.BackColor = System.Drawing.Color.DarkGray
        Me.DragDropButton2.FlatAppearance.BorderSize = 0
        Me.DragDropButton2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DragDropButton2.Location = New System.Drawing.Point(240, 29)
        Me.DragDropButton2.Name = "DragDropButton2"
        Me.DragDropButton2.Size = New System.Drawing.Size(222, 33)
        Me.DragDropButton2.SoundFile = Nothing
        Me.DragDropButton2.TabIndex = 2
        Me.DragDropButton2.UseVisualStyleBackColor = True
        '
        'DragDropButton1
        '
        Me.DragDropButton1._LFN = ""
        Me.DragDropButton1._SFN = Nothing
        Me.DragDropButton1._VOL = 0
        Me.DragDropButton1.AllowDrop = True
        Me.DragDropButton1.BackColor = System.Drawing.Color.DarkGray
        Me.DragDropButton1.FlatAppearance.BorderSize = 0
        Me.DragDropButton1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DragDropButton1.Location = New System.Drawing.Point(12, 29)
        Me.DragDropButton1.Name = "DragDropButton1"
        Me.DragDropButton1.Size = New System.Drawing.Size(222, 33)
        Me.DragDropButton1.SoundFile = ""
        Me.DragDropButton1.TabIndex = 1
        Me.DragDropButton1.UseVisualStyleBackColor = True
        '
        'frmSoundBoard
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(525, 269)
        Me.Controls.Add(Me.TrackBar1)
        Me.Controls.Add(Me.LinkLabel4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.DragDropButton12)
        Me.Controls.Add(Me.DragDropButton11)
        Me.Controls.Add(Me.DragDropButton10)
        Me.Controls.Add(Me.DragDropButton9)
        Me.Controls.Add(Me.DragDropButton8)
        Me.Controls.Add(Me.DragDropButton7)
        Me.Controls.Add(Me.DragDropButton6)
        Me.Controls.Add(Me.DragDropButton5)
        Me.Controls.Add(Me.DragDropButton4)
        Me.Controls.Add(Me.DragDropButton3)
        Me.Controls.Add(Me.DragDropButton2)
        Me.Controls.Add(Me.DragDropButton1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "frmSoundBoard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Super Soundboard"
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DragDropButton1 As SuperSoundboard.DragDropButton
    Friend WithEvents DragDropButton2 As SuperSoundboard.DragDropButton
    Friend WithEvents DragDropButton3 As SuperSoundboard.DragDropButton
    Friend WithEvents DragDropButton4 As SuperSoundboard.DragDropButton
    Friend WithEvents DragDropButton5 As SuperSoundboard.DragDropButton
    Friend WithEvents DragDropButton6 As SuperSoundboard.DragDropButton
    Friend WithEvents DragDropButton7 As SuperSoundboard.DragDropButton
    Friend WithEvents DragDropButton8 As SuperSoundboard.DragDropButton
    Friend WithEvents DragDropButton9 As SuperSoundboard.DragDropButton
    Friend WithEvents DragDropButton10 As SuperSoundboard.DragDropButton
    Friend WithEvents DragDropButton11 As SuperSoundboard.DragDropButton
    Friend WithEvents DragDropButton12 As SuperSoundboard.DragDropButton
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar

End Class
