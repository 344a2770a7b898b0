<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Pusta
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.JK_Status_Bar = New System.Windows.Forms.Panel()
        Me.TS_Lewy = New System.Windows.Forms.StatusStrip()
        Me.TSL_Status = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TSP1 = New System.Windows.Forms.ToolStripProgressBar()
        Me._Form_Opcje = New System.Windows.Forms.Button()
        Me.JK_Status_Bar.SuspendLayout()
        Me.TS_Lewy.SuspendLayout()
        Me.SuspendLayout()
        '
        'JK_Status_Bar
        '
        Me.JK_Status_Bar.Controls.Add(Me.TS_Lewy)
        Me.JK_Status_Bar.Controls.Add(Me._Form_Opcje)
        Me.JK_Status_Bar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.JK_Status_Bar.Location = New System.Drawing.Point(0, 240)
        Me.JK_Status_Bar.Name = "JK_Status_Bar"
        Me.JK_Status_Bar.Size = New System.Drawing.Size(284, 22)
        '
        'TS_Lewy
        '
        Me.TS_Lewy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TS_Lewy.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSL_Status, Me.TSP1})
        Me.TS_Lewy.Name = "TS_Lewy"
        Me.TS_Lewy.SizingGrip = False
        '
        'TSL_Status
        '
        Me.TSL_Status.Name = "TSL_Status"
        Me.TSL_Status.Text = "Status"
        '
        'TSP1
        '
        Me.TSP1.Name = "TSP1"
        Me.TSP1.Size = New System.Drawing.Size(100, 16)
        Me.TSP1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.TSP1.Visible = False
        '
        '_Form_Opcje
        '
        Me._Form_Opcje.Dock = System.Windows.Forms.DockStyle.Right
        Me._Form_Opcje.Name = "_Form_Opcje"
        Me._Form_Opcje.Size = New System.Drawing.Size(40, 22)
        Me._Form_Opcje.Text = "..."
        '
        'Form_Pusta
        '
        Me.ClientSize = New System.Drawing.Size(284, 262)
        Me.Controls.Add(Me.JK_Status_Bar)
        Me.Name = "Form_Pusta"
        Me.JK_Status_Bar.ResumeLayout(False)
        Me.TS_Lewy.ResumeLayout(False)
        Me.TS_Lewy.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents JK_Status_Bar As System.Windows.Forms.Panel
    Public WithEvents TS_Lewy As System.Windows.Forms.StatusStrip
    Public WithEvents TSL_Status As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents TSP1 As System.Windows.Forms.ToolStripProgressBar
    Public WithEvents _Form_Opcje As System.Windows.Forms.Button
End Class
