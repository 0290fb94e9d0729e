<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainWindow
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainWindow))
        Me.MenuS1 = New ps3_menu.MenuS()
        Me.MultiMANBox = New System.Windows.Forms.PictureBox()
        Me.FormatBox = New System.Windows.Forms.PictureBox()
        CType(Me.MultiMANBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FormatBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuS1
        '
        Me.MenuS1.BackColor = System.Drawing.Color.Transparent
        Me.MenuS1.Dock = System.Windows.Forms.DockStyle.Top
        Me.MenuS1.Location = New System.Drawing.Point(0, 0)
        Me.MenuS1.Name = "MenuS1"
        Me.MenuS1.Size = New System.Drawing.Size(802, 24)
        Me.MenuS1.TabIndex = 0
        '
        'MultiMANBox
        '
        Me.MultiMANBox.BackColor = System.Drawing.Color.Transparent
        Me.MultiMANBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MultiMANBox.Image = Global.PS3_Lite_Tools.My.Resources.Resources.multiman1
        Me.MultiMANBox.Location = New System.Drawing.Point(690, 305)
        Me.MultiMANBox.Name = "MultiMANBox"
        Me.MultiMANBox.Size = New System.Drawing.Size(100, 100)
        Me.MultiMANBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.MultiMANBox.TabIndex = 1
        Me.MultiMANBox.TabStop = False
        '
        'FormatBox
        '
        Me.FormatBox.BackColor = System.Drawing.Color.Transparent
        Me.FormatBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.FormatBox.Image = Global.PS3_Lite_Tools.My.Resources.Resources.format_hdd
        Me.FormatBox.Location = New System.Drawing.Point(584, 305)
        Me.FormatBox.Name = "FormatBox"
        Me.FormatBox.Size = New System.Drawing.Size(100, 100)
        Me.FormatBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.FormatBox.TabIndex = 2
        Me.FormatBox.TabStop = False
        '
        'MainWindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = Global.PS3_Lite_Tools.My.Resources.Resources.new_abstracat
        Me.ClientSize = New System.Drawing.Size(802, 417)
        Me.Controls.Add(Me.FormatBox)
        Me.Controls.Add(Me.MultiMANBox)
        Me.Controls.Add(Me.MenuS1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(818, 456)
        Me.MinimumSize = New System.Drawing.Size(818, 456)
        Me.Name = "MainWindow"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PS3 Lite Tools"
        CType(Me.MultiMANBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FormatBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuS1 As ps3_menu.MenuS
    Friend WithEvents MultiMANBox As System.Windows.Forms.PictureBox
    Friend WithEvents FormatBox As System.Windows.Forms.PictureBox

End Class
