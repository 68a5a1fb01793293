<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DragDropButton
    Inherits System.Windows.Forms.Button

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
        Me.cmsControl = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mniPlay = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniPause = New System.Windows.Forms.ToolStripMenuItem()
        Me.mniStop = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmrPos = New System.Windows.Forms.Timer(Me.components)
        Me.cmsControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmsControl
        '
        Me.cmsControl.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mniPlay, Me.mniPause, Me.mniStop})
        Me.cmsControl.Name = "cmsControl"
        Me.cmsControl.Size = New System.Drawing.Size(106, 70)
        '
        'mniPlay
        '
        Me.mniPlay.Name = "mniPlay"
        Me.mniPlay.Size = New System.Drawing.Size(184, 22)
        Me.mniPlay.Text = "Play"
        '
        'mniPause
        '
        Me.mniPause.Name = "mniPause"
        Me.mniPause.Size = New System.Drawing.Size(105, 22)
        Me.mniPause.Text = "Pause"
        '
        'mniStop
        '
        Me.mniStop.Name = "mniStop"
        Me.mniStop.Size = New System.Drawing.Size(184, 22)
        Me.mniStop.Text = "Stop"
        '
        'tmrPos
        '
        Me.tmrPos.Interval = 500
        '
        'DragDropButton
        '
        Me.cmsControl.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmsControl As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mniPlay As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniPause As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mniStop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrPos As System.Windows.Forms.Timer
End Class
