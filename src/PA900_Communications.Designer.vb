<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PA900_Communications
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
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ComboBoxUSB = New System.Windows.Forms.ComboBox()
        Me.RadioButtonUSB = New System.Windows.Forms.RadioButton()
        Me.GPIBAddrBox = New System.Windows.Forms.NumericUpDown()
        Me.EnetIPAddrBox = New System.Windows.Forms.TextBox()
        Me.RS232BaudBox = New System.Windows.Forms.ComboBox()
        Me.RS232PortBox = New System.Windows.Forms.ComboBox()
        Me.GPIBRadioButton = New System.Windows.Forms.RadioButton()
        Me.EnetRadioButton = New System.Windows.Forms.RadioButton()
        Me.RS232RadioButton = New System.Windows.Forms.RadioButton()
        Me.OpenFileDialogSend = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileDialogSave = New System.Windows.Forms.OpenFileDialog()
        Me.EnetTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonTest = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.GPIBAddrBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.ComboBoxUSB)
        Me.GroupBox1.Controls.Add(Me.RadioButtonUSB)
        Me.GroupBox1.Controls.Add(Me.GPIBAddrBox)
        Me.GroupBox1.Controls.Add(Me.EnetIPAddrBox)
        Me.GroupBox1.Controls.Add(Me.RS232BaudBox)
        Me.GroupBox1.Controls.Add(Me.RS232PortBox)
        Me.GroupBox1.Controls.Add(Me.GPIBRadioButton)
        Me.GroupBox1.Controls.Add(Me.EnetRadioButton)
        Me.GroupBox1.Controls.Add(Me.RS232RadioButton)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(465, 143)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "INTERFACE SELECTION"
        '
        'ComboBoxUSB
        '
        Me.ComboBoxUSB.FormattingEnabled = True
        Me.ComboBoxUSB.Location = New System.Drawing.Point(152, 106)
        Me.ComboBoxUSB.Name = "ComboBoxUSB"
        Me.ComboBoxUSB.Size = New System.Drawing.Size(121, 24)
        Me.ComboBoxUSB.TabIndex = 9
        '
        'RadioButtonUSB
        '
        Me.RadioButtonUSB.AutoSize = True
        Me.RadioButtonUSB.Location = New System.Drawing.Point(42, 106)
        Me.RadioButtonUSB.Name = "RadioButtonUSB"
        Me.RadioButtonUSB.Size = New System.Drawing.Size(54, 20)
        Me.RadioButtonUSB.TabIndex = 8
        Me.RadioButtonUSB.TabStop = True
        Me.RadioButtonUSB.Text = "USB"
        Me.RadioButtonUSB.UseVisualStyleBackColor = True
        '
        'GPIBAddrBox
        '
        Me.GPIBAddrBox.Location = New System.Drawing.Point(152, 79)
        Me.GPIBAddrBox.Maximum = New Decimal(New Integer() {29, 0, 0, 0})
        Me.GPIBAddrBox.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.GPIBAddrBox.Name = "GPIBAddrBox"
        Me.GPIBAddrBox.Size = New System.Drawing.Size(44, 22)
        Me.GPIBAddrBox.TabIndex = 5
        Me.GPIBAddrBox.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'EnetIPAddrBox
        '
        Me.EnetIPAddrBox.Location = New System.Drawing.Point(152, 53)
        Me.EnetIPAddrBox.Name = "EnetIPAddrBox"
        Me.EnetIPAddrBox.Size = New System.Drawing.Size(159, 22)
        Me.EnetIPAddrBox.TabIndex = 1
        Me.EnetIPAddrBox.Text = "192.168.1.200"
        '
        'RS232BaudBox
        '
        Me.RS232BaudBox.FormattingEnabled = True
        Me.RS232BaudBox.Items.AddRange(New Object() {"9600baud", "19200baud", "57600baud", "115200baud"})
        Me.RS232BaudBox.Location = New System.Drawing.Point(316, 27)
        Me.RS232BaudBox.Name = "RS232BaudBox"
        Me.RS232BaudBox.Size = New System.Drawing.Size(121, 24)
        Me.RS232BaudBox.TabIndex = 4
        '
        'RS232PortBox
        '
        Me.RS232PortBox.FormattingEnabled = True
        Me.RS232PortBox.Location = New System.Drawing.Point(152, 27)
        Me.RS232PortBox.Name = "RS232PortBox"
        Me.RS232PortBox.Size = New System.Drawing.Size(121, 24)
        Me.RS232PortBox.TabIndex = 3
        '
        'GPIBRadioButton
        '
        Me.GPIBRadioButton.AutoSize = True
        Me.GPIBRadioButton.Location = New System.Drawing.Point(42, 79)
        Me.GPIBRadioButton.Name = "GPIBRadioButton"
        Me.GPIBRadioButton.Size = New System.Drawing.Size(57, 20)
        Me.GPIBRadioButton.TabIndex = 2
        Me.GPIBRadioButton.TabStop = True
        Me.GPIBRadioButton.Text = "GPIB"
        Me.GPIBRadioButton.UseVisualStyleBackColor = True
        '
        'EnetRadioButton
        '
        Me.EnetRadioButton.AutoSize = True
        Me.EnetRadioButton.Location = New System.Drawing.Point(42, 53)
        Me.EnetRadioButton.Name = "EnetRadioButton"
        Me.EnetRadioButton.Size = New System.Drawing.Size(101, 20)
        Me.EnetRadioButton.TabIndex = 1
        Me.EnetRadioButton.TabStop = True
        Me.EnetRadioButton.Text = "ETHERNET"
        Me.EnetRadioButton.UseVisualStyleBackColor = True
        '
        'RS232RadioButton
        '
        Me.RS232RadioButton.AutoSize = True
        Me.RS232RadioButton.Location = New System.Drawing.Point(42, 28)
        Me.RS232RadioButton.Name = "RS232RadioButton"
        Me.RS232RadioButton.Size = New System.Drawing.Size(66, 20)
        Me.RS232RadioButton.TabIndex = 0
        Me.RS232RadioButton.TabStop = True
        Me.RS232RadioButton.Text = "RS232"
        Me.RS232RadioButton.UseVisualStyleBackColor = True
        '
        'OpenFileDialogSend
        '
        Me.OpenFileDialogSend.FileName = "OpenFileDialog1"
        '
        'OpenFileDialogSave
        '
        Me.OpenFileDialogSave.CheckFileExists = False
        Me.OpenFileDialogSave.FileName = "OpenFileDialog2"
        Me.OpenFileDialogSave.Title = "Save Response to File"
        '
        'EnetTimer
        '
        Me.EnetTimer.Interval = 10
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(215, 161)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(84, 27)
        Me.ButtonOK.TabIndex = 10
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(305, 161)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(84, 27)
        Me.ButtonCancel.TabIndex = 11
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonTest
        '
        Me.ButtonTest.Location = New System.Drawing.Point(395, 161)
        Me.ButtonTest.Name = "ButtonTest"
        Me.ButtonTest.Size = New System.Drawing.Size(84, 27)
        Me.ButtonTest.TabIndex = 12
        Me.ButtonTest.Text = "Test"
        Me.ButtonTest.UseVisualStyleBackColor = True
        '
        'PA900_Communications
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(485, 194)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonTest)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "PA900_Communications"
        Me.Text = "PA900 Communications"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.GPIBAddrBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents EnetRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents RS232RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents GPIBRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents RS232BaudBox As System.Windows.Forms.ComboBox
    Friend WithEvents RS232PortBox As System.Windows.Forms.ComboBox
    Friend WithEvents GPIBAddrBox As System.Windows.Forms.NumericUpDown
    Friend WithEvents EnetIPAddrBox As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialogSend As System.Windows.Forms.OpenFileDialog
    Friend WithEvents OpenFileDialogSave As System.Windows.Forms.OpenFileDialog
    Friend WithEvents EnetTimer As System.Windows.Forms.Timer
    Friend WithEvents ComboBoxUSB As System.Windows.Forms.ComboBox
    Friend WithEvents RadioButtonUSB As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonTest As System.Windows.Forms.Button
End Class
