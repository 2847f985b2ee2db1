Partial Public Class choose_file
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FileBox1 As System.Windows.Forms.TextBox
    Friend WithEvents FileBrowseButton As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents FontSizeBox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents FontBox As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PrintButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents FontStyleBox As System.Windows.Forms.TextBox
    Friend WithEvents PrinterBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(choose_file))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.FileBox1 = New System.Windows.Forms.TextBox
        Me.FileBrowseButton = New System.Windows.Forms.Button
        Me.FontSizeBox = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.Label2 = New System.Windows.Forms.Label
        Me.FontBox = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.PrintButton = New System.Windows.Forms.Button
        Me.CloseButton = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.FontStyleBox = New System.Windows.Forms.TextBox
        Me.PrinterBox = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'FileBox1
        '
        Me.FileBox1.Location = New System.Drawing.Point(8, 32)
        Me.FileBox1.Name = "FileBox1"
        Me.FileBox1.Size = New System.Drawing.Size(232, 20)
        Me.FileBox1.TabIndex = 0
        Me.FileBox1.Text = ""
        '
        'FileBrowseButton
        '
        Me.FileBrowseButton.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.FileBrowseButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileBrowseButton.Location = New System.Drawing.Point(256, 16)
        Me.FileBrowseButton.Name = "FileBrowseButton"
        Me.FileBrowseButton.Size = New System.Drawing.Size(112, 40)
        Me.FileBrowseButton.TabIndex = 1
        Me.FileBrowseButton.Text = "Browse For File"
        '
        'FontSizeBox
        '
        Me.FontSizeBox.Location = New System.Drawing.Point(8, 256)
        Me.FontSizeBox.Name = "FontSizeBox"
        Me.FontSizeBox.ReadOnly = True
        Me.FontSizeBox.Size = New System.Drawing.Size(32, 20)
        Me.FontSizeBox.TabIndex = 2
        Me.FontSizeBox.TabStop = False
        Me.FontSizeBox.Text = "7"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Filename:"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 232)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Font Size:"
        '
        'FontBox
        '
        Me.FontBox.Location = New System.Drawing.Point(8, 144)
        Me.FontBox.Name = "FontBox"
        Me.FontBox.ReadOnly = True
        Me.FontBox.Size = New System.Drawing.Size(232, 20)
        Me.FontBox.TabIndex = 6
        Me.FontBox.TabStop = False
        Me.FontBox.Text = "Courier New"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 16)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Font:"
        '
        'PrintButton
        '
        Me.PrintButton.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.PrintButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintButton.Location = New System.Drawing.Point(128, 232)
        Me.PrintButton.Name = "PrintButton"
        Me.PrintButton.Size = New System.Drawing.Size(112, 40)
        Me.PrintButton.TabIndex = 8
        Me.PrintButton.Text = "Print It"
        '
        'CloseButton
        '
        Me.CloseButton.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.CloseButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CloseButton.Location = New System.Drawing.Point(256, 232)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(112, 40)
        Me.CloseButton.TabIndex = 9
        Me.CloseButton.Text = "Close"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 176)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 16)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Font Style:"
        '
        'FontStyleBox
        '
        Me.FontStyleBox.Location = New System.Drawing.Point(8, 200)
        Me.FontStyleBox.Name = "FontStyleBox"
        Me.FontStyleBox.Size = New System.Drawing.Size(104, 20)
        Me.FontStyleBox.TabIndex = 11
        Me.FontStyleBox.Text = "Regular"
        '
        'PrinterBox
        '
        Me.PrinterBox.Location = New System.Drawing.Point(8, 88)
        Me.PrinterBox.Name = "PrinterBox"
        Me.PrinterBox.Size = New System.Drawing.Size(232, 21)
        Me.PrinterBox.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 16)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Printer:"
        '
        'CheckBox1
        '
        Me.CheckBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(120, 8)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(128, 16)
        Me.CheckBox1.TabIndex = 14
        Me.CheckBox1.Text = "Format This File?"
        '
        'choose_file
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Blue
        Me.ClientSize = New System.Drawing.Size(376, 286)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.PrinterBox)
        Me.Controls.Add(Me.FontStyleBox)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CloseButton)
        Me.Controls.Add(Me.PrintButton)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.FontBox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.FontSizeBox)
        Me.Controls.Add(Me.FileBrowseButton)
        Me.Controls.Add(Me.FileBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "choose_file"
        Me.Text = "Torrador Computer Software Remote Print v1.0"
        Me.ResumeLayout(False)

    End Sub

End Class
