<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class DebugWindow
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label_Transmit = New System.Windows.Forms.Label()
        Me.Label_Receive = New System.Windows.Forms.Label()
        Me.TextBox_Debug_Transmitt = New System.Windows.Forms.TextBox()
        Me.TextBox_Receive = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label_Transmit, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_Receive, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_Debug_Transmitt, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TextBox_Receive, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 24.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(800, 450)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Label_Transmit
        '
        Me.Label_Transmit.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label_Transmit.AutoSize = True
        Me.Label_Transmit.Name = "Label_Transmit"
        Me.Label_Transmit.TabIndex = 0
        Me.Label_Transmit.Text = "Transmit"
        '
        'Label_Receive
        '
        Me.Label_Receive.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label_Receive.AutoSize = True
        Me.Label_Receive.Name = "Label_Receive"
        Me.Label_Receive.TabIndex = 1
        Me.Label_Receive.Text = "Receive"
        '
        'TextBox_Debug_Transmitt
        '
        Me.TextBox_Debug_Transmitt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_Debug_Transmitt.Multiline = True
        Me.TextBox_Debug_Transmitt.Name = "TextBox_Debug_Transmitt"
        Me.TextBox_Debug_Transmitt.ReadOnly = True
        Me.TextBox_Debug_Transmitt.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox_Debug_Transmitt.TabIndex = 2
        '
        'TextBox_Receive
        '
        Me.TextBox_Receive.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_Receive.Multiline = True
        Me.TextBox_Receive.Name = "TextBox_Receive"
        Me.TextBox_Receive.ReadOnly = True
        Me.TextBox_Receive.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox_Receive.TabIndex = 3
        '
        'DebugWindow
        '
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "DebugWindow"
        Me.Text = "Debug Window"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Label_Transmit As Label
    Friend WithEvents Label_Receive As Label
    Friend WithEvents TextBox_Debug_Transmitt As TextBox
    Friend WithEvents TextBox_Receive As TextBox
End Class
