<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Status
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TB_Opis = New System.Windows.Forms.TextBox()
        Me.RB_Wszystkie = New System.Windows.Forms.RadioButton()
        Me.RB_Bledy = New System.Windows.Forms.RadioButton()
        Me.RB_Ostrzezenia = New System.Windows.Forms.RadioButton()
        Me.Button_Zamknij = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TB_Opis
        '
        Me.TB_Opis.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TB_Opis.Location = New System.Drawing.Point(12, 35)
        Me.TB_Opis.Multiline = True
        Me.TB_Opis.Name = "TB_Opis"
        Me.TB_Opis.ReadOnly = True
        Me.TB_Opis.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TB_Opis.Size = New System.Drawing.Size(460, 282)
        '
        'RB_Wszystkie
        '
        Me.RB_Wszystkie.AutoSize = True
        Me.RB_Wszystkie.Checked = True
        Me.RB_Wszystkie.Location = New System.Drawing.Point(12, 10)
        Me.RB_Wszystkie.Name = "RB_Wszystkie"
        Me.RB_Wszystkie.Text = "Wszystkie"
        '
        'RB_Bledy
        '
        Me.RB_Bledy.AutoSize = True
        Me.RB_Bledy.Location = New System.Drawing.Point(112, 10)
        Me.RB_Bledy.Name = "RB_Bledy"
        Me.RB_Bledy.Text = "Błędy"
        '
        'RB_Ostrzezenia
        '
        Me.RB_Ostrzezenia.AutoSize = True
        Me.RB_Ostrzezenia.Location = New System.Drawing.Point(212, 10)
        Me.RB_Ostrzezenia.Name = "RB_Ostrzezenia"
        Me.RB_Ostrzezenia.Text = "Ostrzeżenia"
        '
        'Button_Zamknij
        '
        Me.Button_Zamknij.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Zamknij.Location = New System.Drawing.Point(372, 323)
        Me.Button_Zamknij.Name = "Button_Zamknij"
        Me.Button_Zamknij.Size = New System.Drawing.Size(100, 27)
        Me.Button_Zamknij.Text = "Zamknij"
        '
        'Form_Status
        '
        Me.ClientSize = New System.Drawing.Size(484, 362)
        Me.Controls.Add(Me.TB_Opis)
        Me.Controls.Add(Me.RB_Wszystkie)
        Me.Controls.Add(Me.RB_Bledy)
        Me.Controls.Add(Me.RB_Ostrzezenia)
        Me.Controls.Add(Me.Button_Zamknij)
        Me.Name = "Form_Status"
        Me.Text = "Status"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents TB_Opis As System.Windows.Forms.TextBox
    Public WithEvents RB_Wszystkie As System.Windows.Forms.RadioButton
    Public WithEvents RB_Bledy As System.Windows.Forms.RadioButton
    Public WithEvents RB_Ostrzezenia As System.Windows.Forms.RadioButton
    Public WithEvents Button_Zamknij As System.Windows.Forms.Button
End Class
