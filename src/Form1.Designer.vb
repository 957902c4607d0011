Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TextBoxTextEntry = New System.Windows.Forms.TextBox()
        Me.ButtonClearScreen = New System.Windows.Forms.Button()
        Me.GroupBoxDataText = New System.Windows.Forms.GroupBox()
        Me.ButtonDataTextPrev = New System.Windows.Forms.Button()
        Me.RadioButtonDataTextText = New System.Windows.Forms.RadioButton()
        Me.RadioButtonDataTextData = New System.Windows.Forms.RadioButton()
        Me.ButtonDataTextNext = New System.Windows.Forms.Button()
        Me.GroupBoxTextEntry = New System.Windows.Forms.GroupBox()
        Me.ButtonTextEntryPrevious = New System.Windows.Forms.Button()
        Me.ButtonTextEntryCreateCell = New System.Windows.Forms.Button()
        Me.ButtonTextColorNext = New System.Windows.Forms.Button()
        Me.ButtonTextColorPrevious = New System.Windows.Forms.Button()
        Me.GroupBoxTextColor = New System.Windows.Forms.GroupBox()
        Me.ButtonChangeColor = New System.Windows.Forms.Button()
        Me.LabelTextColor = New System.Windows.Forms.Label()
        Me.GroupBoxTextSize = New System.Windows.Forms.GroupBox()
        Me.RadioButtonTextSizeLg = New System.Windows.Forms.RadioButton()
        Me.RadioButtonTextSizeMedLg = New System.Windows.Forms.RadioButton()
        Me.RadioButtonTextSizeMedSml = New System.Windows.Forms.RadioButton()
        Me.RadioButtonTextSizeSml = New System.Windows.Forms.RadioButton()
        Me.ButtonTextSizeNext = New System.Windows.Forms.Button()
        Me.GroupBoxField1 = New System.Windows.Forms.GroupBox()
        Me.RadioButtonField1Sel19 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField1Sel18 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField1Sel17 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField1Sel16 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField1Sel15 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField1Sel14 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField1Sel13 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField1Sel12 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField1Sel11 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField1Sel10 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField1Sel9 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField1Sel8 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField1Sel7 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField1Sel6 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField1Sel5 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField1Sel4 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField1Sel3 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField1Sel2 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField1Sel1 = New System.Windows.Forms.RadioButton()
        Me.ButtonField1Prev = New System.Windows.Forms.Button()
        Me.ButtonField1Next = New System.Windows.Forms.Button()
        Me.GroupBoxField2 = New System.Windows.Forms.GroupBox()
        Me.RadioButtonField2NONE = New System.Windows.Forms.RadioButton()
        Me.NumericUpDownField2A = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownField2CH = New System.Windows.Forms.NumericUpDown()
        Me.RadioButtonField2Sel5 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField2Sel4 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField2Sel3 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField2Sel2 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField2Sel1 = New System.Windows.Forms.RadioButton()
        Me.ButtonField2Prev = New System.Windows.Forms.Button()
        Me.ButtonField2Next = New System.Windows.Forms.Button()
        Me.GroupBoxField3 = New System.Windows.Forms.GroupBox()
        Me.RadioButtonField3Sel16 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField3Sel15 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField3Sel14 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField3NONE = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField3Sel13 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField3Sel12 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField3Sel11 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField3Sel10 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField3Sel9 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField3Sel8 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField3Sel7 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField3Sel6 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField3Sel5 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField3Sel4 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField3Sel3 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField3Sel2 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField3Sel1 = New System.Windows.Forms.RadioButton()
        Me.ButtonField3Prev = New System.Windows.Forms.Button()
        Me.ButtonField3Next = New System.Windows.Forms.Button()
        Me.GroupBoxField4 = New System.Windows.Forms.GroupBox()
        Me.NumericUpDownField4PercentS = New System.Windows.Forms.NumericUpDown()
        Me.RadioButtonField4Sel24 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField4NONE = New System.Windows.Forms.RadioButton()
        Me.NumericUpDownField4Percent = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownField4P = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDownField4H = New System.Windows.Forms.NumericUpDown()
        Me.RadioButtonField4Sel23 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField4Sel22 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField4Sel21 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField4Sel20 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField4Sel19 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField4Sel18 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField4Sel17 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField4Sel16 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField4Sel15 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField4Sel14 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField4Sel13 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField4Sel12 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField4Sel11 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField4Sel10 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField4Sel9 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField4Sel8 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField4Sel7 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField4Sel6 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField4Sel5 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField4Sel4 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField4Sel3 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField4Sel2 = New System.Windows.Forms.RadioButton()
        Me.RadioButtonField4Sel1 = New System.Windows.Forms.RadioButton()
        Me.ButtonField4Prev = New System.Windows.Forms.Button()
        Me.ButtonField4Next = New System.Windows.Forms.Button()
        Me.GroupBoxField5 = New System.Windows.Forms.GroupBox()
        Me.LabelField5EndingHarmonic = New System.Windows.Forms.Label()
        Me.NumericUpDownField5EndH = New System.Windows.Forms.NumericUpDown()
        Me.ButtonField5Prev = New System.Windows.Forms.Button()
        Me.ButtonField5Next = New System.Windows.Forms.Button()
        Me.ButtonUndo = New System.Windows.Forms.Button()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.GroupBoxTextJustification = New System.Windows.Forms.GroupBox()
        Me.ButtonTextJustificationPrevious = New System.Windows.Forms.Button()
        Me.RadioButtonTextJustificationRight = New System.Windows.Forms.RadioButton()
        Me.RadioButtonTextJustificationCenter = New System.Windows.Forms.RadioButton()
        Me.RadioButtonTextJustificationLeft = New System.Windows.Forms.RadioButton()
        Me.ButtonTextJustificationNext = New System.Windows.Forms.Button()
        Me.ButtonLoad = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ButtonCellOptionsCopy = New System.Windows.Forms.Button()
        Me.ButtonCellOptionsCut = New System.Windows.Forms.Button()
        Me.ButtonCellOptionsPaste = New System.Windows.Forms.Button()
        Me.ButtonRedo = New System.Windows.Forms.Button()
        Me.RadioButtonNotShowMeasUnits = New System.Windows.Forms.RadioButton()
        Me.RadioButtonShowMeasUnits = New System.Windows.Forms.RadioButton()
        Me.ButtonCellOptionsDelete = New System.Windows.Forms.Button()
        Me.ButtonExportToPA900 = New System.Windows.Forms.Button()
        Me.ButtonImportFromPA900 = New System.Windows.Forms.Button()
        Me.ButtonCommsOptions = New System.Windows.Forms.Button()
        Me.GroupBoxMeasUnits = New System.Windows.Forms.GroupBox()
        Me.ButtonMeasUnitsPrev = New System.Windows.Forms.Button()
        Me.ButtonMeasUnitsNext = New System.Windows.Forms.Button()
        Me.GroupBoxEditCellArea = New System.Windows.Forms.GroupBox()
        Me.GroupBoxCreatedCell = New System.Windows.Forms.GroupBox()
        Me.GroupBoxCellArea = New System.Windows.Forms.GroupBox()
        Me.GroupBoxOptionsAndControls = New System.Windows.Forms.GroupBox()
        Me.GroupBoxGetStarted = New System.Windows.Forms.GroupBox()
        Me.LabelGetStartedText = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.GroupBoxDataText.SuspendLayout()
        Me.GroupBoxTextEntry.SuspendLayout()
        Me.GroupBoxTextColor.SuspendLayout()
        Me.GroupBoxTextSize.SuspendLayout()
        Me.GroupBoxField1.SuspendLayout()
        Me.GroupBoxField2.SuspendLayout()
        CType(Me.NumericUpDownField2A, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownField2CH, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxField3.SuspendLayout()
        Me.GroupBoxField4.SuspendLayout()
        CType(Me.NumericUpDownField4PercentS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownField4Percent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownField4P, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDownField4H, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxField5.SuspendLayout()
        CType(Me.NumericUpDownField5EndH, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxTextJustification.SuspendLayout()
        Me.GroupBoxMeasUnits.SuspendLayout()
        Me.GroupBoxEditCellArea.SuspendLayout()
        Me.GroupBoxCreatedCell.SuspendLayout()
        Me.GroupBoxOptionsAndControls.SuspendLayout()
        Me.GroupBoxGetStarted.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBoxTextEntry
        '
        Me.TextBoxTextEntry.Location = New System.Drawing.Point(6, 42)
        Me.TextBoxTextEntry.Name = "TextBoxTextEntry"
        Me.TextBoxTextEntry.Size = New System.Drawing.Size(288, 20)
        Me.TextBoxTextEntry.TabIndex = 61
        Me.ToolTip1.SetToolTip(Me.TextBoxTextEntry, "Enter text to be displayed in the selected cell." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If the cell is selected as data, only the f" & _
                "irst six " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "characters are used and prepend the data.")
        '
        'ButtonClearScreen
        '
        Me.ButtonClearScreen.Location = New System.Drawing.Point(535, 30)
        Me.ButtonClearScreen.Name = "ButtonClearScreen"
        Me.ButtonClearScreen.Size = New System.Drawing.Size(100, 23)
        Me.ButtonClearScreen.TabIndex = 64
        Me.ButtonClearScreen.Text = "Clear Screen"
        Me.ToolTip1.SetToolTip(Me.ButtonClearScreen, "Clears all screen cells.")
        Me.ButtonClearScreen.UseVisualStyleBackColor = True
        '
        'GroupBoxDataText
        '
        Me.GroupBoxDataText.BackColor = System.Drawing.SystemColors.ControlDark
        Me.GroupBoxDataText.Controls.Add(Me.ButtonDataTextPrev)
        Me.GroupBoxDataText.Controls.Add(Me.RadioButtonDataTextText)
        Me.GroupBoxDataText.Controls.Add(Me.RadioButtonDataTextData)
        Me.GroupBoxDataText.Controls.Add(Me.ButtonDataTextNext)
        Me.GroupBoxDataText.Location = New System.Drawing.Point(15, 16)
        Me.GroupBoxDataText.Name = "GroupBoxDataText"
        Me.GroupBoxDataText.Size = New System.Drawing.Size(300, 390)
        Me.GroupBoxDataText.TabIndex = 64
        Me.GroupBoxDataText.TabStop = False
        Me.GroupBoxDataText.Text = "Data/Text Selection"
        '
        'ButtonDataTextPrev
        '
        Me.ButtonDataTextPrev.Location = New System.Drawing.Point(6, 358)
        Me.ButtonDataTextPrev.Name = "ButtonDataTextPrev"
        Me.ButtonDataTextPrev.Size = New System.Drawing.Size(72, 22)
        Me.ButtonDataTextPrev.TabIndex = 6
        Me.ButtonDataTextPrev.Text = "Previous"
        Me.ButtonDataTextPrev.UseVisualStyleBackColor = True
        '
        'RadioButtonDataTextText
        '
        Me.RadioButtonDataTextText.AutoSize = True
        Me.RadioButtonDataTextText.Location = New System.Drawing.Point(18, 57)
        Me.RadioButtonDataTextText.Name = "RadioButtonDataTextText"
        Me.RadioButtonDataTextText.Size = New System.Drawing.Size(46, 17)
        Me.RadioButtonDataTextText.TabIndex = 5
        Me.RadioButtonDataTextText.TabStop = True
        Me.RadioButtonDataTextText.Text = "Text"
        Me.ToolTip1.SetToolTip(Me.RadioButtonDataTextText, "Selection to show text only in selected cell.")
        Me.RadioButtonDataTextText.UseVisualStyleBackColor = True
        '
        'RadioButtonDataTextData
        '
        Me.RadioButtonDataTextData.AutoSize = True
        Me.RadioButtonDataTextData.Location = New System.Drawing.Point(18, 33)
        Me.RadioButtonDataTextData.Name = "RadioButtonDataTextData"
        Me.RadioButtonDataTextData.Size = New System.Drawing.Size(48, 17)
        Me.RadioButtonDataTextData.TabIndex = 4
        Me.RadioButtonDataTextData.TabStop = True
        Me.RadioButtonDataTextData.Text = "Data"
        Me.ToolTip1.SetToolTip(Me.RadioButtonDataTextData, "Selection to show data in selected cell.")
        Me.RadioButtonDataTextData.UseVisualStyleBackColor = True
        '
        'ButtonDataTextNext
        '
        Me.ButtonDataTextNext.Location = New System.Drawing.Point(222, 358)
        Me.ButtonDataTextNext.Name = "ButtonDataTextNext"
        Me.ButtonDataTextNext.Size = New System.Drawing.Size(72, 22)
        Me.ButtonDataTextNext.TabIndex = 3
        Me.ButtonDataTextNext.Text = "Next"
        Me.ButtonDataTextNext.UseVisualStyleBackColor = True
        '
        'GroupBoxTextEntry
        '
        Me.GroupBoxTextEntry.BackColor = System.Drawing.SystemColors.ControlDark
        Me.GroupBoxTextEntry.Controls.Add(Me.ButtonTextEntryPrevious)
        Me.GroupBoxTextEntry.Controls.Add(Me.ButtonTextEntryCreateCell)
        Me.GroupBoxTextEntry.Controls.Add(Me.TextBoxTextEntry)
        Me.GroupBoxTextEntry.Location = New System.Drawing.Point(15, 16)
        Me.GroupBoxTextEntry.Name = "GroupBoxTextEntry"
        Me.GroupBoxTextEntry.Size = New System.Drawing.Size(300, 390)
        Me.GroupBoxTextEntry.TabIndex = 65
        Me.GroupBoxTextEntry.TabStop = False
        Me.GroupBoxTextEntry.Text = "Text Entry"
        '
        'ButtonTextEntryPrevious
        '
        Me.ButtonTextEntryPrevious.Location = New System.Drawing.Point(6, 358)
        Me.ButtonTextEntryPrevious.Name = "ButtonTextEntryPrevious"
        Me.ButtonTextEntryPrevious.Size = New System.Drawing.Size(72, 22)
        Me.ButtonTextEntryPrevious.TabIndex = 4
        Me.ButtonTextEntryPrevious.Text = "Previous"
        Me.ButtonTextEntryPrevious.UseVisualStyleBackColor = True
        '
        'ButtonTextEntryCreateCell
        '
        Me.ButtonTextEntryCreateCell.Location = New System.Drawing.Point(222, 358)
        Me.ButtonTextEntryCreateCell.Name = "ButtonTextEntryCreateCell"
        Me.ButtonTextEntryCreateCell.Size = New System.Drawing.Size(72, 22)
        Me.ButtonTextEntryCreateCell.TabIndex = 3
        Me.ButtonTextEntryCreateCell.Text = "Create Cell"
        Me.ToolTip1.SetToolTip(Me.ButtonTextEntryCreateCell, "Updates the presently selected cell with the selected properties.")
        Me.ButtonTextEntryCreateCell.UseVisualStyleBackColor = True
        '
        'ButtonTextColorNext
        '
        Me.ButtonTextColorNext.Location = New System.Drawing.Point(222, 358)
        Me.ButtonTextColorNext.Name = "ButtonTextColorNext"
        Me.ButtonTextColorNext.Size = New System.Drawing.Size(72, 22)
        Me.ButtonTextColorNext.TabIndex = 3
        Me.ButtonTextColorNext.Text = "Next"
        Me.ButtonTextColorNext.UseVisualStyleBackColor = True
        '
        'ButtonTextColorPrevious
        '
        Me.ButtonTextColorPrevious.Location = New System.Drawing.Point(6, 358)
        Me.ButtonTextColorPrevious.Name = "ButtonTextColorPrevious"
        Me.ButtonTextColorPrevious.Size = New System.Drawing.Size(72, 22)
        Me.ButtonTextColorPrevious.TabIndex = 4
        Me.ButtonTextColorPrevious.Text = "Previous"
        Me.ButtonTextColorPrevious.UseVisualStyleBackColor = True
        '
        'GroupBoxTextColor
        '
        Me.GroupBoxTextColor.BackColor = System.Drawing.SystemColors.ControlDark
        Me.GroupBoxTextColor.Controls.Add(Me.ButtonChangeColor)
        Me.GroupBoxTextColor.Controls.Add(Me.LabelTextColor)
        Me.GroupBoxTextColor.Controls.Add(Me.ButtonTextColorPrevious)
        Me.GroupBoxTextColor.Controls.Add(Me.ButtonTextColorNext)
        Me.GroupBoxTextColor.Location = New System.Drawing.Point(15, 16)
        Me.GroupBoxTextColor.Name = "GroupBoxTextColor"
        Me.GroupBoxTextColor.Size = New System.Drawing.Size(300, 390)
        Me.GroupBoxTextColor.TabIndex = 66
        Me.GroupBoxTextColor.TabStop = False
        Me.GroupBoxTextColor.Text = "Text Color"
        '
        'ButtonChangeColor
        '
        Me.ButtonChangeColor.Location = New System.Drawing.Point(106, 137)
        Me.ButtonChangeColor.Name = "ButtonChangeColor"
        Me.ButtonChangeColor.Size = New System.Drawing.Size(90, 22)
        Me.ButtonChangeColor.TabIndex = 7
        Me.ButtonChangeColor.Text = "Change Color"
        Me.ToolTip1.SetToolTip(Me.ButtonChangeColor, "Changes the color of the cell's text.")
        Me.ButtonChangeColor.UseVisualStyleBackColor = True
        '
        'LabelTextColor
        '
        Me.LabelTextColor.AutoSize = True
        Me.LabelTextColor.Font = New System.Drawing.Font("Arial Narrow", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTextColor.ForeColor = System.Drawing.Color.Gold
        Me.LabelTextColor.Location = New System.Drawing.Point(49, 82)
        Me.LabelTextColor.Name = "LabelTextColor"
        Me.LabelTextColor.Size = New System.Drawing.Size(202, 42)
        Me.LabelTextColor.TabIndex = 6
        Me.LabelTextColor.Text = "TEXT COLOR"
        '
        'GroupBoxTextSize
        '
        Me.GroupBoxTextSize.BackColor = System.Drawing.SystemColors.ControlDark
        Me.GroupBoxTextSize.Controls.Add(Me.RadioButtonTextSizeLg)
        Me.GroupBoxTextSize.Controls.Add(Me.RadioButtonTextSizeMedLg)
        Me.GroupBoxTextSize.Controls.Add(Me.RadioButtonTextSizeMedSml)
        Me.GroupBoxTextSize.Controls.Add(Me.RadioButtonTextSizeSml)
        Me.GroupBoxTextSize.Controls.Add(Me.ButtonTextSizeNext)
        Me.GroupBoxTextSize.Location = New System.Drawing.Point(15, 16)
        Me.GroupBoxTextSize.Name = "GroupBoxTextSize"
        Me.GroupBoxTextSize.Size = New System.Drawing.Size(300, 390)
        Me.GroupBoxTextSize.TabIndex = 67
        Me.GroupBoxTextSize.TabStop = False
        Me.GroupBoxTextSize.Text = "Text Size"
        '
        'RadioButtonTextSizeLg
        '
        Me.RadioButtonTextSizeLg.AutoSize = True
        Me.RadioButtonTextSizeLg.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonTextSizeLg.Location = New System.Drawing.Point(24, 159)
        Me.RadioButtonTextSizeLg.Name = "RadioButtonTextSizeLg"
        Me.RadioButtonTextSizeLg.Size = New System.Drawing.Size(166, 59)
        Me.RadioButtonTextSizeLg.TabIndex = 8
        Me.RadioButtonTextSizeLg.TabStop = True
        Me.RadioButtonTextSizeLg.Text = "Large"
        Me.ToolTip1.SetToolTip(Me.RadioButtonTextSizeLg, "Selection for large size text font. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This selection enlarges the cell to 2x2 siz" & _
                "e.")
        Me.RadioButtonTextSizeLg.UseVisualStyleBackColor = True
        '
        'RadioButtonTextSizeMedLg
        '
        Me.RadioButtonTextSizeMedLg.AutoSize = True
        Me.RadioButtonTextSizeMedLg.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonTextSizeMedLg.Location = New System.Drawing.Point(24, 107)
        Me.RadioButtonTextSizeMedLg.Name = "RadioButtonTextSizeMedLg"
        Me.RadioButtonTextSizeMedLg.Size = New System.Drawing.Size(217, 46)
        Me.RadioButtonTextSizeMedLg.TabIndex = 7
        Me.RadioButtonTextSizeMedLg.TabStop = True
        Me.RadioButtonTextSizeMedLg.Text = "Med-Large"
        Me.ToolTip1.SetToolTip(Me.RadioButtonTextSizeMedLg, "Selection for medium-large size text font." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This selection enlarges the cell" & _
                " to 2x2 size.")
        Me.RadioButtonTextSizeMedLg.UseVisualStyleBackColor = True
        '
        'RadioButtonTextSizeMedSml
        '
        Me.RadioButtonTextSizeMedSml.AutoSize = True
        Me.RadioButtonTextSizeMedSml.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonTextSizeMedSml.Location = New System.Drawing.Point(24, 64)
        Me.RadioButtonTextSizeMedSml.Name = "RadioButtonTextSizeMedSml"
        Me.RadioButtonTextSizeMedSml.Size = New System.Drawing.Size(173, 37)
        Me.RadioButtonTextSizeMedSml.TabIndex = 6
        Me.RadioButtonTextSizeMedSml.TabStop = True
        Me.RadioButtonTextSizeMedSml.Text = "Med-Small"
        Me.ToolTip1.SetToolTip(Me.RadioButtonTextSizeMedSml, "Selection for medium-small size text font. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This selection enlarges the cell to " & _
                "1x2 size.")
        Me.RadioButtonTextSizeMedSml.UseVisualStyleBackColor = True
        '
        'RadioButtonTextSizeSml
        '
        Me.RadioButtonTextSizeSml.AutoSize = True
        Me.RadioButtonTextSizeSml.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonTextSizeSml.Location = New System.Drawing.Point(24, 29)
        Me.RadioButtonTextSizeSml.Name = "RadioButtonTextSizeSml"
        Me.RadioButtonTextSizeSml.Size = New System.Drawing.Size(83, 29)
        Me.RadioButtonTextSizeSml.TabIndex = 5
        Me.RadioButtonTextSizeSml.TabStop = True
        Me.RadioButtonTextSizeSml.Text = "Small"
        Me.ToolTip1.SetToolTip(Me.RadioButtonTextSizeSml, "Selection for small size text font. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "This selection uses only a single cell.")
        Me.RadioButtonTextSizeSml.UseVisualStyleBackColor = True
        '
        'ButtonTextSizeNext
        '
        Me.ButtonTextSizeNext.Location = New System.Drawing.Point(222, 358)
        Me.ButtonTextSizeNext.Name = "ButtonTextSizeNext"
        Me.ButtonTextSizeNext.Size = New System.Drawing.Size(72, 22)
        Me.ButtonTextSizeNext.TabIndex = 3
        Me.ButtonTextSizeNext.Text = "Next"
        Me.ButtonTextSizeNext.UseVisualStyleBackColor = True
        '
        'GroupBoxField1
        '
        Me.GroupBoxField1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.GroupBoxField1.Controls.Add(Me.RadioButtonField1Sel19)
        Me.GroupBoxField1.Controls.Add(Me.RadioButtonField1Sel18)
        Me.GroupBoxField1.Controls.Add(Me.RadioButtonField1Sel17)
        Me.GroupBoxField1.Controls.Add(Me.RadioButtonField1Sel16)
        Me.GroupBoxField1.Controls.Add(Me.RadioButtonField1Sel15)
        Me.GroupBoxField1.Controls.Add(Me.RadioButtonField1Sel14)
        Me.GroupBoxField1.Controls.Add(Me.RadioButtonField1Sel13)
        Me.GroupBoxField1.Controls.Add(Me.RadioButtonField1Sel12)
        Me.GroupBoxField1.Controls.Add(Me.RadioButtonField1Sel11)
        Me.GroupBoxField1.Controls.Add(Me.RadioButtonField1Sel10)
        Me.GroupBoxField1.Controls.Add(Me.RadioButtonField1Sel9)
        Me.GroupBoxField1.Controls.Add(Me.RadioButtonField1Sel8)
        Me.GroupBoxField1.Controls.Add(Me.RadioButtonField1Sel7)
        Me.GroupBoxField1.Controls.Add(Me.RadioButtonField1Sel6)
        Me.GroupBoxField1.Controls.Add(Me.RadioButtonField1Sel5)
        Me.GroupBoxField1.Controls.Add(Me.RadioButtonField1Sel4)
        Me.GroupBoxField1.Controls.Add(Me.RadioButtonField1Sel3)
        Me.GroupBoxField1.Controls.Add(Me.RadioButtonField1Sel2)
        Me.GroupBoxField1.Controls.Add(Me.RadioButtonField1Sel1)
        Me.GroupBoxField1.Controls.Add(Me.ButtonField1Prev)
        Me.GroupBoxField1.Controls.Add(Me.ButtonField1Next)
        Me.GroupBoxField1.Location = New System.Drawing.Point(15, 16)
        Me.GroupBoxField1.Name = "GroupBoxField1"
        Me.GroupBoxField1.Size = New System.Drawing.Size(300, 390)
        Me.GroupBoxField1.TabIndex = 68
        Me.GroupBoxField1.TabStop = False
        Me.GroupBoxField1.Text = "Field 1 - Measurement Data"
        '
        'RadioButtonField1Sel19
        '
        Me.RadioButtonField1Sel19.AutoSize = True
        Me.RadioButtonField1Sel19.Enabled = False
        Me.RadioButtonField1Sel19.Location = New System.Drawing.Point(158, 270)
        Me.RadioButtonField1Sel19.Name = "RadioButtonField1Sel19"
        Me.RadioButtonField1Sel19.Size = New System.Drawing.Size(71, 17)
        Me.RadioButtonField1Sel19.TabIndex = 23
        Me.RadioButtonField1Sel19.TabStop = True
        Me.RadioButtonField1Sel19.Text = "TORQUE"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField1Sel19, "Responds with motor torque (in Nm)")
        Me.RadioButtonField1Sel19.UseVisualStyleBackColor = True
        Me.RadioButtonField1Sel19.Visible = False
        '
        'RadioButtonField1Sel18
        '
        Me.RadioButtonField1Sel18.AutoSize = True
        Me.RadioButtonField1Sel18.Enabled = False
        Me.RadioButtonField1Sel18.Location = New System.Drawing.Point(158, 240)
        Me.RadioButtonField1Sel18.Name = "RadioButtonField1Sel18"
        Me.RadioButtonField1Sel18.Size = New System.Drawing.Size(61, 17)
        Me.RadioButtonField1Sel18.TabIndex = 22
        Me.RadioButtonField1Sel18.TabStop = True
        Me.RadioButtonField1Sel18.Text = "SPEED"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField1Sel18, "Responds with motor speed (in RPM)")
        Me.RadioButtonField1Sel18.UseVisualStyleBackColor = True
        Me.RadioButtonField1Sel18.Visible = False
        '
        'RadioButtonField1Sel17
        '
        Me.RadioButtonField1Sel17.AutoSize = True
        Me.RadioButtonField1Sel17.Location = New System.Drawing.Point(158, 210)
        Me.RadioButtonField1Sel17.Name = "RadioButtonField1Sel17"
        Me.RadioButtonField1Sel17.Size = New System.Drawing.Size(86, 17)
        Me.RadioButtonField1Sel17.TabIndex = 21
        Me.RadioButtonField1Sel17.TabStop = True
        Me.RadioButtonField1Sel17.Text = "PARALLELC"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField1Sel17, "Responds with load parallel capacitance (in farads)")
        Me.RadioButtonField1Sel17.UseVisualStyleBackColor = True
        '
        'RadioButtonField1Sel16
        '
        Me.RadioButtonField1Sel16.AutoSize = True
        Me.RadioButtonField1Sel16.Location = New System.Drawing.Point(158, 180)
        Me.RadioButtonField1Sel16.Name = "RadioButtonField1Sel16"
        Me.RadioButtonField1Sel16.Size = New System.Drawing.Size(87, 17)
        Me.RadioButtonField1Sel16.TabIndex = 20
        Me.RadioButtonField1Sel16.TabStop = True
        Me.RadioButtonField1Sel16.Text = "PARALLELR"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField1Sel16, "Responds with load parallel resistance (in ohms)")
        Me.RadioButtonField1Sel16.UseVisualStyleBackColor = True
        '
        'RadioButtonField1Sel15
        '
        Me.RadioButtonField1Sel15.AutoSize = True
        Me.RadioButtonField1Sel15.Location = New System.Drawing.Point(158, 150)
        Me.RadioButtonField1Sel15.Name = "RadioButtonField1Sel15"
        Me.RadioButtonField1Sel15.Size = New System.Drawing.Size(70, 17)
        Me.RadioButtonField1Sel15.TabIndex = 19
        Me.RadioButtonField1Sel15.TabStop = True
        Me.RadioButtonField1Sel15.Text = "SERIESL"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField1Sel15, "Responds with load series inductance (in henries)")
        Me.RadioButtonField1Sel15.UseVisualStyleBackColor = True
        '
        'RadioButtonField1Sel14
        '
        Me.RadioButtonField1Sel14.AutoSize = True
        Me.RadioButtonField1Sel14.Location = New System.Drawing.Point(158, 120)
        Me.RadioButtonField1Sel14.Name = "RadioButtonField1Sel14"
        Me.RadioButtonField1Sel14.Size = New System.Drawing.Size(72, 17)
        Me.RadioButtonField1Sel14.TabIndex = 18
        Me.RadioButtonField1Sel14.TabStop = True
        Me.RadioButtonField1Sel14.Text = "SERIESR"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField1Sel14, "Responds with load series resistance (in ohms)")
        Me.RadioButtonField1Sel14.UseVisualStyleBackColor = True
        '
        'RadioButtonField1Sel13
        '
        Me.RadioButtonField1Sel13.AutoSize = True
        Me.RadioButtonField1Sel13.Location = New System.Drawing.Point(158, 90)
        Me.RadioButtonField1Sel13.Name = "RadioButtonField1Sel13"
        Me.RadioButtonField1Sel13.Size = New System.Drawing.Size(61, 17)
        Me.RadioButtonField1Sel13.TabIndex = 17
        Me.RadioButtonField1Sel13.TabStop = True
        Me.RadioButtonField1Sel13.Text = "LOADZ"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField1Sel13, "Responds with load impedance (in ohms)")
        Me.RadioButtonField1Sel13.UseVisualStyleBackColor = True
        '
        'RadioButtonField1Sel12
        '
        Me.RadioButtonField1Sel12.AutoSize = True
        Me.RadioButtonField1Sel12.Location = New System.Drawing.Point(158, 60)
        Me.RadioButtonField1Sel12.Name = "RadioButtonField1Sel12"
        Me.RadioButtonField1Sel12.Size = New System.Drawing.Size(61, 17)
        Me.RadioButtonField1Sel12.TabIndex = 16
        Me.RadioButtonField1Sel12.TabStop = True
        Me.RadioButtonField1Sel12.Text = "PHASE"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField1Sel12, "Responds with apparent phase (in degrees)")
        Me.RadioButtonField1Sel12.UseVisualStyleBackColor = True
        '
        'RadioButtonField1Sel11
        '
        Me.RadioButtonField1Sel11.AutoSize = True
        Me.RadioButtonField1Sel11.Location = New System.Drawing.Point(158, 30)
        Me.RadioButtonField1Sel11.Name = "RadioButtonField1Sel11"
        Me.RadioButtonField1Sel11.Size = New System.Drawing.Size(38, 17)
        Me.RadioButtonField1Sel11.TabIndex = 15
        Me.RadioButtonField1Sel11.TabStop = True
        Me.RadioButtonField1Sel11.Text = "PF"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField1Sel11, "Responds with power factor")
        Me.RadioButtonField1Sel11.UseVisualStyleBackColor = True
        '
        'RadioButtonField1Sel10
        '
        Me.RadioButtonField1Sel10.AutoSize = True
        Me.RadioButtonField1Sel10.Location = New System.Drawing.Point(20, 300)
        Me.RadioButtonField1Sel10.Name = "RadioButtonField1Sel10"
        Me.RadioButtonField1Sel10.Size = New System.Drawing.Size(39, 17)
        Me.RadioButtonField1Sel10.TabIndex = 14
        Me.RadioButtonField1Sel10.TabStop = True
        Me.RadioButtonField1Sel10.Text = "VA"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField1Sel10, "Responds with an apparent power (in VA)")
        Me.RadioButtonField1Sel10.UseVisualStyleBackColor = True
        '
        'RadioButtonField1Sel9
        '
        Me.RadioButtonField1Sel9.AutoSize = True
        Me.RadioButtonField1Sel9.Location = New System.Drawing.Point(20, 270)
        Me.RadioButtonField1Sel9.Name = "RadioButtonField1Sel9"
        Me.RadioButtonField1Sel9.Size = New System.Drawing.Size(47, 17)
        Me.RadioButtonField1Sel9.TabIndex = 13
        Me.RadioButtonField1Sel9.TabStop = True
        Me.RadioButtonField1Sel9.Text = "VAR"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField1Sel9, "Responds with an imaginary power (in W)")
        Me.RadioButtonField1Sel9.UseVisualStyleBackColor = True
        '
        'RadioButtonField1Sel8
        '
        Me.RadioButtonField1Sel8.AutoSize = True
        Me.RadioButtonField1Sel8.Location = New System.Drawing.Point(20, 240)
        Me.RadioButtonField1Sel8.Name = "RadioButtonField1Sel8"
        Me.RadioButtonField1Sel8.Size = New System.Drawing.Size(86, 17)
        Me.RadioButtonField1Sel8.TabIndex = 12
        Me.RadioButtonField1Sel8.TabStop = True
        Me.RadioButtonField1Sel8.Text = "EFFICIENCY"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField1Sel8, "Responds with a real power efficiency (in %)")
        Me.RadioButtonField1Sel8.UseVisualStyleBackColor = True
        '
        'RadioButtonField1Sel7
        '
        Me.RadioButtonField1Sel7.AutoSize = True
        Me.RadioButtonField1Sel7.Location = New System.Drawing.Point(20, 210)
        Me.RadioButtonField1Sel7.Name = "RadioButtonField1Sel7"
        Me.RadioButtonField1Sel7.Size = New System.Drawing.Size(53, 17)
        Me.RadioButtonField1Sel7.TabIndex = 11
        Me.RadioButtonField1Sel7.TabStop = True
        Me.RadioButtonField1Sel7.Text = "LOSS"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField1Sel7, "Responds with a real power efficiency (in %)")
        Me.RadioButtonField1Sel7.UseVisualStyleBackColor = True
        '
        'RadioButtonField1Sel6
        '
        Me.RadioButtonField1Sel6.AutoSize = True
        Me.RadioButtonField1Sel6.Location = New System.Drawing.Point(20, 180)
        Me.RadioButtonField1Sel6.Name = "RadioButtonField1Sel6"
        Me.RadioButtonField1Sel6.Size = New System.Drawing.Size(64, 17)
        Me.RadioButtonField1Sel6.TabIndex = 10
        Me.RadioButtonField1Sel6.TabStop = True
        Me.RadioButtonField1Sel6.Text = "WATTS"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField1Sel6, "Responds with a real power (in W)")
        Me.RadioButtonField1Sel6.UseVisualStyleBackColor = True
        '
        'RadioButtonField1Sel5
        '
        Me.RadioButtonField1Sel5.AutoSize = True
        Me.RadioButtonField1Sel5.Location = New System.Drawing.Point(20, 150)
        Me.RadioButtonField1Sel5.Name = "RadioButtonField1Sel5"
        Me.RadioButtonField1Sel5.Size = New System.Drawing.Size(55, 17)
        Me.RadioButtonField1Sel5.TabIndex = 9
        Me.RadioButtonField1Sel5.TabStop = True
        Me.RadioButtonField1Sel5.Text = "AMPS"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField1Sel5, "Responds with a current (in A)")
        Me.RadioButtonField1Sel5.UseVisualStyleBackColor = True
        '
        'RadioButtonField1Sel4
        '
        Me.RadioButtonField1Sel4.AutoSize = True
        Me.RadioButtonField1Sel4.Location = New System.Drawing.Point(20, 120)
        Me.RadioButtonField1Sel4.Name = "RadioButtonField1Sel4"
        Me.RadioButtonField1Sel4.Size = New System.Drawing.Size(60, 17)
        Me.RadioButtonField1Sel4.TabIndex = 8
        Me.RadioButtonField1Sel4.TabStop = True
        Me.RadioButtonField1Sel4.Text = "VOLTS"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField1Sel4, "Responds with a voltage (in V)")
        Me.RadioButtonField1Sel4.UseVisualStyleBackColor = True
        '
        'RadioButtonField1Sel3
        '
        Me.RadioButtonField1Sel3.AutoSize = True
        Me.RadioButtonField1Sel3.Location = New System.Drawing.Point(20, 90)
        Me.RadioButtonField1Sel3.Name = "RadioButtonField1Sel3"
        Me.RadioButtonField1Sel3.Size = New System.Drawing.Size(66, 17)
        Me.RadioButtonField1Sel3.TabIndex = 7
        Me.RadioButtonField1Sel3.TabStop = True
        Me.RadioButtonField1Sel3.Text = "PERIOD"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField1Sel3, "Responds with a a signal period (in seconds)")
        Me.RadioButtonField1Sel3.UseVisualStyleBackColor = True
        '
        'RadioButtonField1Sel2
        '
        Me.RadioButtonField1Sel2.AutoSize = True
        Me.RadioButtonField1Sel2.Location = New System.Drawing.Point(20, 60)
        Me.RadioButtonField1Sel2.Name = "RadioButtonField1Sel2"
        Me.RadioButtonField1Sel2.Size = New System.Drawing.Size(84, 17)
        Me.RadioButtonField1Sel2.TabIndex = 6
        Me.RadioButtonField1Sel2.TabStop = True
        Me.RadioButtonField1Sel2.Text = "INTEGTIME"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField1Sel2, "Responds with the integration time (in Hours)")
        Me.RadioButtonField1Sel2.UseVisualStyleBackColor = True
        '
        'RadioButtonField1Sel1
        '
        Me.RadioButtonField1Sel1.AutoSize = True
        Me.RadioButtonField1Sel1.Location = New System.Drawing.Point(20, 30)
        Me.RadioButtonField1Sel1.Name = "RadioButtonField1Sel1"
        Me.RadioButtonField1Sel1.Size = New System.Drawing.Size(54, 17)
        Me.RadioButtonField1Sel1.TabIndex = 5
        Me.RadioButtonField1Sel1.TabStop = True
        Me.RadioButtonField1Sel1.Text = "FREQ"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField1Sel1, "Responds with a frequency (in Hz)")
        Me.RadioButtonField1Sel1.UseVisualStyleBackColor = True
        '
        'ButtonField1Prev
        '
        Me.ButtonField1Prev.Location = New System.Drawing.Point(6, 358)
        Me.ButtonField1Prev.Name = "ButtonField1Prev"
        Me.ButtonField1Prev.Size = New System.Drawing.Size(72, 22)
        Me.ButtonField1Prev.TabIndex = 4
        Me.ButtonField1Prev.Text = "Previous"
        Me.ButtonField1Prev.UseVisualStyleBackColor = True
        '
        'ButtonField1Next
        '
        Me.ButtonField1Next.Location = New System.Drawing.Point(222, 358)
        Me.ButtonField1Next.Name = "ButtonField1Next"
        Me.ButtonField1Next.Size = New System.Drawing.Size(72, 22)
        Me.ButtonField1Next.TabIndex = 3
        Me.ButtonField1Next.Text = "Next"
        Me.ButtonField1Next.UseVisualStyleBackColor = True
        '
        'GroupBoxField2
        '
        Me.GroupBoxField2.BackColor = System.Drawing.SystemColors.ControlDark
        Me.GroupBoxField2.Controls.Add(Me.RadioButtonField2NONE)
        Me.GroupBoxField2.Controls.Add(Me.NumericUpDownField2A)
        Me.GroupBoxField2.Controls.Add(Me.NumericUpDownField2CH)
        Me.GroupBoxField2.Controls.Add(Me.RadioButtonField2Sel5)
        Me.GroupBoxField2.Controls.Add(Me.RadioButtonField2Sel4)
        Me.GroupBoxField2.Controls.Add(Me.RadioButtonField2Sel3)
        Me.GroupBoxField2.Controls.Add(Me.RadioButtonField2Sel2)
        Me.GroupBoxField2.Controls.Add(Me.RadioButtonField2Sel1)
        Me.GroupBoxField2.Controls.Add(Me.ButtonField2Prev)
        Me.GroupBoxField2.Controls.Add(Me.ButtonField2Next)
        Me.GroupBoxField2.Location = New System.Drawing.Point(15, 16)
        Me.GroupBoxField2.Name = "GroupBoxField2"
        Me.GroupBoxField2.Size = New System.Drawing.Size(300, 390)
        Me.GroupBoxField2.TabIndex = 69
        Me.GroupBoxField2.TabStop = False
        Me.GroupBoxField2.Text = "Field 2 - Measurement Source"
        '
        'RadioButtonField2NONE
        '
        Me.RadioButtonField2NONE.AutoSize = True
        Me.RadioButtonField2NONE.Location = New System.Drawing.Point(20, 180)
        Me.RadioButtonField2NONE.Name = "RadioButtonField2NONE"
        Me.RadioButtonField2NONE.Size = New System.Drawing.Size(110, 17)
        Me.RadioButtonField2NONE.TabIndex = 14
        Me.RadioButtonField2NONE.TabStop = True
        Me.RadioButtonField2NONE.Text = "NONE/DEFAULT"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField2NONE, "Data will comprise of default data for this selection.")
        Me.RadioButtonField2NONE.UseVisualStyleBackColor = True
        '
        'NumericUpDownField2A
        '
        Me.NumericUpDownField2A.Location = New System.Drawing.Point(63, 60)
        Me.NumericUpDownField2A.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NumericUpDownField2A.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownField2A.Name = "NumericUpDownField2A"
        Me.NumericUpDownField2A.Size = New System.Drawing.Size(34, 20)
        Me.NumericUpDownField2A.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.NumericUpDownField2A, "Data is from the selected VPA")
        Me.NumericUpDownField2A.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDownField2CH
        '
        Me.NumericUpDownField2CH.Location = New System.Drawing.Point(63, 30)
        Me.NumericUpDownField2CH.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NumericUpDownField2CH.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownField2CH.Name = "NumericUpDownField2CH"
        Me.NumericUpDownField2CH.Size = New System.Drawing.Size(34, 20)
        Me.NumericUpDownField2CH.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.NumericUpDownField2CH, "Data is from the selected channel")
        Me.NumericUpDownField2CH.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RadioButtonField2Sel5
        '
        Me.RadioButtonField2Sel5.AutoSize = True
        Me.RadioButtonField2Sel5.Location = New System.Drawing.Point(20, 150)
        Me.RadioButtonField2Sel5.Name = "RadioButtonField2Sel5"
        Me.RadioButtonField2Sel5.Size = New System.Drawing.Size(48, 17)
        Me.RadioButtonField2Sel5.TabIndex = 10
        Me.RadioButtonField2Sel5.TabStop = True
        Me.RadioButtonField2Sel5.Text = "OUT"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField2Sel5, "Data is from the OUT efficiency group (or starts at this group)")
        Me.RadioButtonField2Sel5.UseVisualStyleBackColor = True
        '
        'RadioButtonField2Sel4
        '
        Me.RadioButtonField2Sel4.AutoSize = True
        Me.RadioButtonField2Sel4.Location = New System.Drawing.Point(20, 120)
        Me.RadioButtonField2Sel4.Name = "RadioButtonField2Sel4"
        Me.RadioButtonField2Sel4.Size = New System.Drawing.Size(66, 17)
        Me.RadioButtonField2Sel4.TabIndex = 9
        Me.RadioButtonField2Sel4.TabStop = True
        Me.RadioButtonField2Sel4.Text = "MIDDLE"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField2Sel4, "Data is from the MIDDLE efficiency group (or starts at this group)")
        Me.RadioButtonField2Sel4.UseVisualStyleBackColor = True
        '
        'RadioButtonField2Sel3
        '
        Me.RadioButtonField2Sel3.AutoSize = True
        Me.RadioButtonField2Sel3.Location = New System.Drawing.Point(20, 90)
        Me.RadioButtonField2Sel3.Name = "RadioButtonField2Sel3"
        Me.RadioButtonField2Sel3.Size = New System.Drawing.Size(36, 17)
        Me.RadioButtonField2Sel3.TabIndex = 8
        Me.RadioButtonField2Sel3.TabStop = True
        Me.RadioButtonField2Sel3.Text = "IN"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField2Sel3, "Data is from the IN efficiency group (or starts at this group)")
        Me.RadioButtonField2Sel3.UseVisualStyleBackColor = True
        '
        'RadioButtonField2Sel2
        '
        Me.RadioButtonField2Sel2.AutoSize = True
        Me.RadioButtonField2Sel2.Location = New System.Drawing.Point(20, 60)
        Me.RadioButtonField2Sel2.Name = "RadioButtonField2Sel2"
        Me.RadioButtonField2Sel2.Size = New System.Drawing.Size(46, 17)
        Me.RadioButtonField2Sel2.TabIndex = 6
        Me.RadioButtonField2Sel2.TabStop = True
        Me.RadioButtonField2Sel2.Text = "VPA"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField2Sel2, "Data is from the selected VPA")
        Me.RadioButtonField2Sel2.UseVisualStyleBackColor = True
        '
        'RadioButtonField2Sel1
        '
        Me.RadioButtonField2Sel1.AutoSize = True
        Me.RadioButtonField2Sel1.Location = New System.Drawing.Point(20, 30)
        Me.RadioButtonField2Sel1.Name = "RadioButtonField2Sel1"
        Me.RadioButtonField2Sel1.Size = New System.Drawing.Size(40, 17)
        Me.RadioButtonField2Sel1.TabIndex = 5
        Me.RadioButtonField2Sel1.TabStop = True
        Me.RadioButtonField2Sel1.Text = "CH"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField2Sel1, "Data is from the selected channel")
        Me.RadioButtonField2Sel1.UseVisualStyleBackColor = True
        '
        'ButtonField2Prev
        '
        Me.ButtonField2Prev.Location = New System.Drawing.Point(6, 358)
        Me.ButtonField2Prev.Name = "ButtonField2Prev"
        Me.ButtonField2Prev.Size = New System.Drawing.Size(72, 22)
        Me.ButtonField2Prev.TabIndex = 4
        Me.ButtonField2Prev.Text = "Previous"
        Me.ButtonField2Prev.UseVisualStyleBackColor = True
        '
        'ButtonField2Next
        '
        Me.ButtonField2Next.Location = New System.Drawing.Point(222, 358)
        Me.ButtonField2Next.Name = "ButtonField2Next"
        Me.ButtonField2Next.Size = New System.Drawing.Size(72, 22)
        Me.ButtonField2Next.TabIndex = 3
        Me.ButtonField2Next.Text = "Next"
        Me.ButtonField2Next.UseVisualStyleBackColor = True
        '
        'GroupBoxField3
        '
        Me.GroupBoxField3.BackColor = System.Drawing.SystemColors.ControlDark
        Me.GroupBoxField3.Controls.Add(Me.RadioButtonField3Sel16)
        Me.GroupBoxField3.Controls.Add(Me.RadioButtonField3Sel15)
        Me.GroupBoxField3.Controls.Add(Me.RadioButtonField3Sel14)
        Me.GroupBoxField3.Controls.Add(Me.RadioButtonField3NONE)
        Me.GroupBoxField3.Controls.Add(Me.RadioButtonField3Sel13)
        Me.GroupBoxField3.Controls.Add(Me.RadioButtonField3Sel12)
        Me.GroupBoxField3.Controls.Add(Me.RadioButtonField3Sel11)
        Me.GroupBoxField3.Controls.Add(Me.RadioButtonField3Sel10)
        Me.GroupBoxField3.Controls.Add(Me.RadioButtonField3Sel9)
        Me.GroupBoxField3.Controls.Add(Me.RadioButtonField3Sel8)
        Me.GroupBoxField3.Controls.Add(Me.RadioButtonField3Sel7)
        Me.GroupBoxField3.Controls.Add(Me.RadioButtonField3Sel6)
        Me.GroupBoxField3.Controls.Add(Me.RadioButtonField3Sel5)
        Me.GroupBoxField3.Controls.Add(Me.RadioButtonField3Sel4)
        Me.GroupBoxField3.Controls.Add(Me.RadioButtonField3Sel3)
        Me.GroupBoxField3.Controls.Add(Me.RadioButtonField3Sel2)
        Me.GroupBoxField3.Controls.Add(Me.RadioButtonField3Sel1)
        Me.GroupBoxField3.Controls.Add(Me.ButtonField3Prev)
        Me.GroupBoxField3.Controls.Add(Me.ButtonField3Next)
        Me.GroupBoxField3.Location = New System.Drawing.Point(15, 16)
        Me.GroupBoxField3.Name = "GroupBoxField3"
        Me.GroupBoxField3.Size = New System.Drawing.Size(300, 390)
        Me.GroupBoxField3.TabIndex = 70
        Me.GroupBoxField3.TabStop = False
        Me.GroupBoxField3.Text = "Field 3 - 2nd Measurement Source"
        '
        'RadioButtonField3Sel16
        '
        Me.RadioButtonField3Sel16.AutoSize = True
        Me.RadioButtonField3Sel16.Location = New System.Drawing.Point(125, 210)
        Me.RadioButtonField3Sel16.Name = "RadioButtonField3Sel16"
        Me.RadioButtonField3Sel16.Size = New System.Drawing.Size(70, 17)
        Me.RadioButtonField3Sel16.TabIndex = 21
        Me.RadioButtonField3Sel16.TabStop = True
        Me.RadioButtonField3Sel16.Text = "SEQNEG"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField3Sel16, "Data is the negative sequence data of the selected VPA")
        Me.RadioButtonField3Sel16.UseVisualStyleBackColor = True
        '
        'RadioButtonField3Sel15
        '
        Me.RadioButtonField3Sel15.AutoSize = True
        Me.RadioButtonField3Sel15.Location = New System.Drawing.Point(125, 185)
        Me.RadioButtonField3Sel15.Name = "RadioButtonField3Sel15"
        Me.RadioButtonField3Sel15.Size = New System.Drawing.Size(69, 17)
        Me.RadioButtonField3Sel15.TabIndex = 20
        Me.RadioButtonField3Sel15.TabStop = True
        Me.RadioButtonField3Sel15.Text = "SEQPOS"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField3Sel15, "Data is the positive sequence data of the selected VPA")
        Me.RadioButtonField3Sel15.UseVisualStyleBackColor = True
        '
        'RadioButtonField3Sel14
        '
        Me.RadioButtonField3Sel14.AutoSize = True
        Me.RadioButtonField3Sel14.Location = New System.Drawing.Point(125, 160)
        Me.RadioButtonField3Sel14.Name = "RadioButtonField3Sel14"
        Me.RadioButtonField3Sel14.Size = New System.Drawing.Size(77, 17)
        Me.RadioButtonField3Sel14.TabIndex = 19
        Me.RadioButtonField3Sel14.TabStop = True
        Me.RadioButtonField3Sel14.Text = "SEQZERO"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField3Sel14, "Data is the zero sequence data of the selected VPA")
        Me.RadioButtonField3Sel14.UseVisualStyleBackColor = True
        '
        'RadioButtonField3NONE
        '
        Me.RadioButtonField3NONE.AutoSize = True
        Me.RadioButtonField3NONE.Location = New System.Drawing.Point(20, 235)
        Me.RadioButtonField3NONE.Name = "RadioButtonField3NONE"
        Me.RadioButtonField3NONE.Size = New System.Drawing.Size(110, 17)
        Me.RadioButtonField3NONE.TabIndex = 18
        Me.RadioButtonField3NONE.TabStop = True
        Me.RadioButtonField3NONE.Text = "NONE/DEFAULT"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField3NONE, "Data will comprise of default data for this selection.")
        Me.RadioButtonField3NONE.UseVisualStyleBackColor = True
        '
        'RadioButtonField3Sel13
        '
        Me.RadioButtonField3Sel13.AutoSize = True
        Me.RadioButtonField3Sel13.Location = New System.Drawing.Point(125, 135)
        Me.RadioButtonField3Sel13.Name = "RadioButtonField3Sel13"
        Me.RadioButtonField3Sel13.Size = New System.Drawing.Size(60, 17)
        Me.RadioButtonField3Sel13.TabIndex = 17
        Me.RadioButtonField3Sel13.TabStop = True
        Me.RadioButtonField3Sel13.Text = "TOTAL"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField3Sel13, "Data is the total for the selected VPA, except for VOLTS and AMPS data which is t" & _
                "he average of all channels/phases")
        Me.RadioButtonField3Sel13.UseVisualStyleBackColor = True
        '
        'RadioButtonField3Sel12
        '
        Me.RadioButtonField3Sel12.AutoSize = True
        Me.RadioButtonField3Sel12.Location = New System.Drawing.Point(125, 110)
        Me.RadioButtonField3Sel12.Name = "RadioButtonField3Sel12"
        Me.RadioButtonField3Sel12.Size = New System.Drawing.Size(60, 17)
        Me.RadioButtonField3Sel12.TabIndex = 16
        Me.RadioButtonField3Sel12.TabStop = True
        Me.RadioButtonField3Sel12.Text = "DELTA"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField3Sel12, "Data is the 'Delta' voltage of the selected VPA")
        Me.RadioButtonField3Sel12.UseVisualStyleBackColor = True
        '
        'RadioButtonField3Sel11
        '
        Me.RadioButtonField3Sel11.AutoSize = True
        Me.RadioButtonField3Sel11.Location = New System.Drawing.Point(125, 85)
        Me.RadioButtonField3Sel11.Name = "RadioButtonField3Sel11"
        Me.RadioButtonField3Sel11.Size = New System.Drawing.Size(50, 17)
        Me.RadioButtonField3Sel11.TabIndex = 15
        Me.RadioButtonField3Sel11.TabStop = True
        Me.RadioButtonField3Sel11.Text = "WYE"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField3Sel11, "Data is the 'Wye' voltage of the selected VPA")
        Me.RadioButtonField3Sel11.UseVisualStyleBackColor = True
        '
        'RadioButtonField3Sel10
        '
        Me.RadioButtonField3Sel10.AutoSize = True
        Me.RadioButtonField3Sel10.Location = New System.Drawing.Point(125, 60)
        Me.RadioButtonField3Sel10.Name = "RadioButtonField3Sel10"
        Me.RadioButtonField3Sel10.Size = New System.Drawing.Size(39, 17)
        Me.RadioButtonField3Sel10.TabIndex = 14
        Me.RadioButtonField3Sel10.TabStop = True
        Me.RadioButtonField3Sel10.Text = "pN"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField3Sel10, "Data is the neutral current of the selected VPA")
        Me.RadioButtonField3Sel10.UseVisualStyleBackColor = True
        '
        'RadioButtonField3Sel9
        '
        Me.RadioButtonField3Sel9.AutoSize = True
        Me.RadioButtonField3Sel9.Location = New System.Drawing.Point(125, 35)
        Me.RadioButtonField3Sel9.Name = "RadioButtonField3Sel9"
        Me.RadioButtonField3Sel9.Size = New System.Drawing.Size(45, 17)
        Me.RadioButtonField3Sel9.TabIndex = 13
        Me.RadioButtonField3Sel9.TabStop = True
        Me.RadioButtonField3Sel9.Text = "pBC"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField3Sel9, "Data is the voltage measured between phases B and C of the selected VPA")
        Me.RadioButtonField3Sel9.UseVisualStyleBackColor = True
        '
        'RadioButtonField3Sel8
        '
        Me.RadioButtonField3Sel8.AutoSize = True
        Me.RadioButtonField3Sel8.Location = New System.Drawing.Point(20, 210)
        Me.RadioButtonField3Sel8.Name = "RadioButtonField3Sel8"
        Me.RadioButtonField3Sel8.Size = New System.Drawing.Size(45, 17)
        Me.RadioButtonField3Sel8.TabIndex = 12
        Me.RadioButtonField3Sel8.TabStop = True
        Me.RadioButtonField3Sel8.Text = "pAB"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField3Sel8, "Data is the voltage measured between phases A and B of the selected VPA")
        Me.RadioButtonField3Sel8.UseVisualStyleBackColor = True
        '
        'RadioButtonField3Sel7
        '
        Me.RadioButtonField3Sel7.AutoSize = True
        Me.RadioButtonField3Sel7.Location = New System.Drawing.Point(20, 185)
        Me.RadioButtonField3Sel7.Name = "RadioButtonField3Sel7"
        Me.RadioButtonField3Sel7.Size = New System.Drawing.Size(45, 17)
        Me.RadioButtonField3Sel7.TabIndex = 11
        Me.RadioButtonField3Sel7.TabStop = True
        Me.RadioButtonField3Sel7.Text = "pAC"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField3Sel7, "Data is the voltage measured between phases A and C of the selected VPA")
        Me.RadioButtonField3Sel7.UseVisualStyleBackColor = True
        '
        'RadioButtonField3Sel6
        '
        Me.RadioButtonField3Sel6.AutoSize = True
        Me.RadioButtonField3Sel6.Location = New System.Drawing.Point(20, 160)
        Me.RadioButtonField3Sel6.Name = "RadioButtonField3Sel6"
        Me.RadioButtonField3Sel6.Size = New System.Drawing.Size(39, 17)
        Me.RadioButtonField3Sel6.TabIndex = 10
        Me.RadioButtonField3Sel6.TabStop = True
        Me.RadioButtonField3Sel6.Text = "pD"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField3Sel6, "Data is from the 4th channel of the selected VPA")
        Me.RadioButtonField3Sel6.UseVisualStyleBackColor = True
        '
        'RadioButtonField3Sel5
        '
        Me.RadioButtonField3Sel5.AutoSize = True
        Me.RadioButtonField3Sel5.Location = New System.Drawing.Point(20, 135)
        Me.RadioButtonField3Sel5.Name = "RadioButtonField3Sel5"
        Me.RadioButtonField3Sel5.Size = New System.Drawing.Size(38, 17)
        Me.RadioButtonField3Sel5.TabIndex = 9
        Me.RadioButtonField3Sel5.TabStop = True
        Me.RadioButtonField3Sel5.Text = "pC"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField3Sel5, "Data is from the 3rd channel of the selected VPA")
        Me.RadioButtonField3Sel5.UseVisualStyleBackColor = True
        '
        'RadioButtonField3Sel4
        '
        Me.RadioButtonField3Sel4.AutoSize = True
        Me.RadioButtonField3Sel4.Location = New System.Drawing.Point(20, 110)
        Me.RadioButtonField3Sel4.Name = "RadioButtonField3Sel4"
        Me.RadioButtonField3Sel4.Size = New System.Drawing.Size(38, 17)
        Me.RadioButtonField3Sel4.TabIndex = 8
        Me.RadioButtonField3Sel4.TabStop = True
        Me.RadioButtonField3Sel4.Text = "pB"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField3Sel4, "Data is from the 2nd channel of the selected VPA")
        Me.RadioButtonField3Sel4.UseVisualStyleBackColor = True
        '
        'RadioButtonField3Sel3
        '
        Me.RadioButtonField3Sel3.AutoSize = True
        Me.RadioButtonField3Sel3.Location = New System.Drawing.Point(20, 85)
        Me.RadioButtonField3Sel3.Name = "RadioButtonField3Sel3"
        Me.RadioButtonField3Sel3.Size = New System.Drawing.Size(38, 17)
        Me.RadioButtonField3Sel3.TabIndex = 7
        Me.RadioButtonField3Sel3.TabStop = True
        Me.RadioButtonField3Sel3.Text = "pA"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField3Sel3, "Data is from the 1st channel of the selected VPA")
        Me.RadioButtonField3Sel3.UseVisualStyleBackColor = True
        '
        'RadioButtonField3Sel2
        '
        Me.RadioButtonField3Sel2.AutoSize = True
        Me.RadioButtonField3Sel2.Location = New System.Drawing.Point(20, 60)
        Me.RadioButtonField3Sel2.Name = "RadioButtonField3Sel2"
        Me.RadioButtonField3Sel2.Size = New System.Drawing.Size(48, 17)
        Me.RadioButtonField3Sel2.TabIndex = 6
        Me.RadioButtonField3Sel2.TabStop = True
        Me.RadioButtonField3Sel2.Text = "OUT"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField3Sel2, "Data is to the OUT efficiency group")
        Me.RadioButtonField3Sel2.UseVisualStyleBackColor = True
        '
        'RadioButtonField3Sel1
        '
        Me.RadioButtonField3Sel1.AutoSize = True
        Me.RadioButtonField3Sel1.Location = New System.Drawing.Point(20, 35)
        Me.RadioButtonField3Sel1.Name = "RadioButtonField3Sel1"
        Me.RadioButtonField3Sel1.Size = New System.Drawing.Size(66, 17)
        Me.RadioButtonField3Sel1.TabIndex = 5
        Me.RadioButtonField3Sel1.TabStop = True
        Me.RadioButtonField3Sel1.Text = "MIDDLE"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField3Sel1, "Data is to the MIDDLE efficiency group")
        Me.RadioButtonField3Sel1.UseVisualStyleBackColor = True
        '
        'ButtonField3Prev
        '
        Me.ButtonField3Prev.Location = New System.Drawing.Point(6, 358)
        Me.ButtonField3Prev.Name = "ButtonField3Prev"
        Me.ButtonField3Prev.Size = New System.Drawing.Size(72, 22)
        Me.ButtonField3Prev.TabIndex = 4
        Me.ButtonField3Prev.Text = "Previous"
        Me.ButtonField3Prev.UseVisualStyleBackColor = True
        '
        'ButtonField3Next
        '
        Me.ButtonField3Next.Location = New System.Drawing.Point(222, 358)
        Me.ButtonField3Next.Name = "ButtonField3Next"
        Me.ButtonField3Next.Size = New System.Drawing.Size(72, 22)
        Me.ButtonField3Next.TabIndex = 3
        Me.ButtonField3Next.Text = "Next"
        Me.ButtonField3Next.UseVisualStyleBackColor = True
        '
        'GroupBoxField4
        '
        Me.GroupBoxField4.BackColor = System.Drawing.SystemColors.ControlDark
        Me.GroupBoxField4.Controls.Add(Me.NumericUpDownField4PercentS)
        Me.GroupBoxField4.Controls.Add(Me.RadioButtonField4Sel24)
        Me.GroupBoxField4.Controls.Add(Me.RadioButtonField4NONE)
        Me.GroupBoxField4.Controls.Add(Me.NumericUpDownField4Percent)
        Me.GroupBoxField4.Controls.Add(Me.NumericUpDownField4P)
        Me.GroupBoxField4.Controls.Add(Me.NumericUpDownField4H)
        Me.GroupBoxField4.Controls.Add(Me.RadioButtonField4Sel23)
        Me.GroupBoxField4.Controls.Add(Me.RadioButtonField4Sel22)
        Me.GroupBoxField4.Controls.Add(Me.RadioButtonField4Sel21)
        Me.GroupBoxField4.Controls.Add(Me.RadioButtonField4Sel20)
        Me.GroupBoxField4.Controls.Add(Me.RadioButtonField4Sel19)
        Me.GroupBoxField4.Controls.Add(Me.RadioButtonField4Sel18)
        Me.GroupBoxField4.Controls.Add(Me.RadioButtonField4Sel17)
        Me.GroupBoxField4.Controls.Add(Me.RadioButtonField4Sel16)
        Me.GroupBoxField4.Controls.Add(Me.RadioButtonField4Sel15)
        Me.GroupBoxField4.Controls.Add(Me.RadioButtonField4Sel14)
        Me.GroupBoxField4.Controls.Add(Me.RadioButtonField4Sel13)
        Me.GroupBoxField4.Controls.Add(Me.RadioButtonField4Sel12)
        Me.GroupBoxField4.Controls.Add(Me.RadioButtonField4Sel11)
        Me.GroupBoxField4.Controls.Add(Me.RadioButtonField4Sel10)
        Me.GroupBoxField4.Controls.Add(Me.RadioButtonField4Sel9)
        Me.GroupBoxField4.Controls.Add(Me.RadioButtonField4Sel8)
        Me.GroupBoxField4.Controls.Add(Me.RadioButtonField4Sel7)
        Me.GroupBoxField4.Controls.Add(Me.RadioButtonField4Sel6)
        Me.GroupBoxField4.Controls.Add(Me.RadioButtonField4Sel5)
        Me.GroupBoxField4.Controls.Add(Me.RadioButtonField4Sel4)
        Me.GroupBoxField4.Controls.Add(Me.RadioButtonField4Sel3)
        Me.GroupBoxField4.Controls.Add(Me.RadioButtonField4Sel2)
        Me.GroupBoxField4.Controls.Add(Me.RadioButtonField4Sel1)
        Me.GroupBoxField4.Controls.Add(Me.ButtonField4Prev)
        Me.GroupBoxField4.Controls.Add(Me.ButtonField4Next)
        Me.GroupBoxField4.Location = New System.Drawing.Point(15, 16)
        Me.GroupBoxField4.Name = "GroupBoxField4"
        Me.GroupBoxField4.Size = New System.Drawing.Size(300, 390)
        Me.GroupBoxField4.TabIndex = 71
        Me.GroupBoxField4.TabStop = False
        Me.GroupBoxField4.Text = "Field 4 - Measurement Type"
        '
        'NumericUpDownField4PercentS
        '
        Me.NumericUpDownField4PercentS.Location = New System.Drawing.Point(182, 305)
        Me.NumericUpDownField4PercentS.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDownField4PercentS.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDownField4PercentS.Name = "NumericUpDownField4PercentS"
        Me.NumericUpDownField4PercentS.Size = New System.Drawing.Size(43, 20)
        Me.NumericUpDownField4PercentS.TabIndex = 31
        Me.ToolTip1.SetToolTip(Me.NumericUpDownField4PercentS, "Data is as Hn but expressed as a percentage of the fundamental")
        Me.NumericUpDownField4PercentS.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'RadioButtonField4Sel24
        '
        Me.RadioButtonField4Sel24.AutoSize = True
        Me.RadioButtonField4Sel24.Location = New System.Drawing.Point(143, 305)
        Me.RadioButtonField4Sel24.Name = "RadioButtonField4Sel24"
        Me.RadioButtonField4Sel24.Size = New System.Drawing.Size(40, 17)
        Me.RadioButtonField4Sel24.TabIndex = 30
        Me.RadioButtonField4Sel24.TabStop = True
        Me.RadioButtonField4Sel24.Text = "%S"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField4Sel24, "Data is as Hn but expressed as a percentage of the COUPLED amplitude")
        Me.RadioButtonField4Sel24.UseVisualStyleBackColor = True
        '
        'RadioButtonField4NONE
        '
        Me.RadioButtonField4NONE.AutoSize = True
        Me.RadioButtonField4NONE.Location = New System.Drawing.Point(20, 328)
        Me.RadioButtonField4NONE.Name = "RadioButtonField4NONE"
        Me.RadioButtonField4NONE.Size = New System.Drawing.Size(110, 17)
        Me.RadioButtonField4NONE.TabIndex = 29
        Me.RadioButtonField4NONE.TabStop = True
        Me.RadioButtonField4NONE.Text = "NONE/DEFAULT"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField4NONE, "Data will comprise of default data for this selection.")
        Me.RadioButtonField4NONE.UseVisualStyleBackColor = True
        '
        'NumericUpDownField4Percent
        '
        Me.NumericUpDownField4Percent.Location = New System.Drawing.Point(172, 280)
        Me.NumericUpDownField4Percent.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDownField4Percent.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NumericUpDownField4Percent.Name = "NumericUpDownField4Percent"
        Me.NumericUpDownField4Percent.Size = New System.Drawing.Size(43, 20)
        Me.NumericUpDownField4Percent.TabIndex = 28
        Me.ToolTip1.SetToolTip(Me.NumericUpDownField4Percent, "Data is as Hn but expressed as a percentage of the fundamental")
        Me.NumericUpDownField4Percent.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NumericUpDownField4P
        '
        Me.NumericUpDownField4P.Location = New System.Drawing.Point(172, 55)
        Me.NumericUpDownField4P.Maximum = New Decimal(New Integer() {420, 0, 0, 0})
        Me.NumericUpDownField4P.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownField4P.Name = "NumericUpDownField4P"
        Me.NumericUpDownField4P.Size = New System.Drawing.Size(43, 20)
        Me.NumericUpDownField4P.TabIndex = 27
        Me.ToolTip1.SetToolTip(Me.NumericUpDownField4P, "Data is the harmonic phase data (in degrees)")
        Me.NumericUpDownField4P.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDownField4H
        '
        Me.NumericUpDownField4H.Location = New System.Drawing.Point(172, 30)
        Me.NumericUpDownField4H.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDownField4H.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownField4H.Name = "NumericUpDownField4H"
        Me.NumericUpDownField4H.Size = New System.Drawing.Size(43, 20)
        Me.NumericUpDownField4H.TabIndex = 26
        Me.ToolTip1.SetToolTip(Me.NumericUpDownField4H, "Data is harmonic amplitude data (may optionally have an ending harmonic)")
        Me.NumericUpDownField4H.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RadioButtonField4Sel23
        '
        Me.RadioButtonField4Sel23.AutoSize = True
        Me.RadioButtonField4Sel23.Location = New System.Drawing.Point(144, 280)
        Me.RadioButtonField4Sel23.Name = "RadioButtonField4Sel23"
        Me.RadioButtonField4Sel23.Size = New System.Drawing.Size(33, 17)
        Me.RadioButtonField4Sel23.TabIndex = 25
        Me.RadioButtonField4Sel23.TabStop = True
        Me.RadioButtonField4Sel23.Text = "%"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField4Sel23, "Data is as Hn but expressed as a percentage of the fundamental")
        Me.RadioButtonField4Sel23.UseVisualStyleBackColor = True
        '
        'RadioButtonField4Sel22
        '
        Me.RadioButtonField4Sel22.AutoSize = True
        Me.RadioButtonField4Sel22.Location = New System.Drawing.Point(144, 255)
        Me.RadioButtonField4Sel22.Name = "RadioButtonField4Sel22"
        Me.RadioButtonField4Sel22.Size = New System.Drawing.Size(54, 17)
        Me.RadioButtonField4Sel22.TabIndex = 24
        Me.RadioButtonField4Sel22.TabStop = True
        Me.RadioButtonField4Sel22.Text = "SOLD"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField4Sel22, "Data is the integrated sold data")
        Me.RadioButtonField4Sel22.UseVisualStyleBackColor = True
        '
        'RadioButtonField4Sel21
        '
        Me.RadioButtonField4Sel21.AutoSize = True
        Me.RadioButtonField4Sel21.Location = New System.Drawing.Point(144, 230)
        Me.RadioButtonField4Sel21.Name = "RadioButtonField4Sel21"
        Me.RadioButtonField4Sel21.Size = New System.Drawing.Size(71, 17)
        Me.RadioButtonField4Sel21.TabIndex = 23
        Me.RadioButtonField4Sel21.TabStop = True
        Me.RadioButtonField4Sel21.Text = "BOUGHT"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField4Sel21, "Data is the integrated bought data")
        Me.RadioButtonField4Sel21.UseVisualStyleBackColor = True
        '
        'RadioButtonField4Sel20
        '
        Me.RadioButtonField4Sel20.AutoSize = True
        Me.RadioButtonField4Sel20.Location = New System.Drawing.Point(144, 205)
        Me.RadioButtonField4Sel20.Name = "RadioButtonField4Sel20"
        Me.RadioButtonField4Sel20.Size = New System.Drawing.Size(88, 17)
        Me.RadioButtonField4Sel20.TabIndex = 22
        Me.RadioButtonField4Sel20.TabStop = True
        Me.RadioButtonField4Sel20.Text = "DISCHARGE"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField4Sel20, "Data is the integrated discharge data")
        Me.RadioButtonField4Sel20.UseVisualStyleBackColor = True
        '
        'RadioButtonField4Sel19
        '
        Me.RadioButtonField4Sel19.AutoSize = True
        Me.RadioButtonField4Sel19.Location = New System.Drawing.Point(144, 180)
        Me.RadioButtonField4Sel19.Name = "RadioButtonField4Sel19"
        Me.RadioButtonField4Sel19.Size = New System.Drawing.Size(70, 17)
        Me.RadioButtonField4Sel19.TabIndex = 21
        Me.RadioButtonField4Sel19.TabStop = True
        Me.RadioButtonField4Sel19.Text = "CHARGE"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField4Sel19, "Data is the integrated charge data")
        Me.RadioButtonField4Sel19.UseVisualStyleBackColor = True
        '
        'RadioButtonField4Sel18
        '
        Me.RadioButtonField4Sel18.AutoSize = True
        Me.RadioButtonField4Sel18.Location = New System.Drawing.Point(144, 155)
        Me.RadioButtonField4Sel18.Name = "RadioButtonField4Sel18"
        Me.RadioButtonField4Sel18.Size = New System.Drawing.Size(65, 17)
        Me.RadioButtonField4Sel18.TabIndex = 20
        Me.RadioButtonField4Sel18.TabStop = True
        Me.RadioButtonField4Sel18.Text = "INTAVG"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField4Sel18, "Data is the average integrated data")
        Me.RadioButtonField4Sel18.UseVisualStyleBackColor = True
        '
        'RadioButtonField4Sel17
        '
        Me.RadioButtonField4Sel17.AutoSize = True
        Me.RadioButtonField4Sel17.Location = New System.Drawing.Point(144, 130)
        Me.RadioButtonField4Sel17.Name = "RadioButtonField4Sel17"
        Me.RadioButtonField4Sel17.Size = New System.Drawing.Size(58, 17)
        Me.RadioButtonField4Sel17.TabIndex = 19
        Me.RadioButtonField4Sel17.TabStop = True
        Me.RadioButtonField4Sel17.Text = "INTEG"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField4Sel17, "Data is the integrated data")
        Me.RadioButtonField4Sel17.UseVisualStyleBackColor = True
        '
        'RadioButtonField4Sel16
        '
        Me.RadioButtonField4Sel16.AutoSize = True
        Me.RadioButtonField4Sel16.Location = New System.Drawing.Point(144, 105)
        Me.RadioButtonField4Sel16.Name = "RadioButtonField4Sel16"
        Me.RadioButtonField4Sel16.Size = New System.Drawing.Size(81, 17)
        Me.RadioButtonField4Sel16.TabIndex = 18
        Me.RadioButtonField4Sel16.TabStop = True
        Me.RadioButtonField4Sel16.Text = "INRUSHPK"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField4Sel16, "Data is the peak inrush data (max hold)")
        Me.RadioButtonField4Sel16.UseVisualStyleBackColor = True
        '
        'RadioButtonField4Sel15
        '
        Me.RadioButtonField4Sel15.AutoSize = True
        Me.RadioButtonField4Sel15.Location = New System.Drawing.Point(144, 80)
        Me.RadioButtonField4Sel15.Name = "RadioButtonField4Sel15"
        Me.RadioButtonField4Sel15.Size = New System.Drawing.Size(67, 17)
        Me.RadioButtonField4Sel15.TabIndex = 17
        Me.RadioButtonField4Sel15.TabStop = True
        Me.RadioButtonField4Sel15.Text = "INRUSH"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField4Sel15, "Data is the inrush data (max hold)")
        Me.RadioButtonField4Sel15.UseVisualStyleBackColor = True
        '
        'RadioButtonField4Sel14
        '
        Me.RadioButtonField4Sel14.AutoSize = True
        Me.RadioButtonField4Sel14.Location = New System.Drawing.Point(144, 55)
        Me.RadioButtonField4Sel14.Name = "RadioButtonField4Sel14"
        Me.RadioButtonField4Sel14.Size = New System.Drawing.Size(32, 17)
        Me.RadioButtonField4Sel14.TabIndex = 16
        Me.RadioButtonField4Sel14.TabStop = True
        Me.RadioButtonField4Sel14.Text = "P"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField4Sel14, "Data is the harmonic phase data (in degrees)")
        Me.RadioButtonField4Sel14.UseVisualStyleBackColor = True
        '
        'RadioButtonField4Sel13
        '
        Me.RadioButtonField4Sel13.AutoSize = True
        Me.RadioButtonField4Sel13.Location = New System.Drawing.Point(144, 30)
        Me.RadioButtonField4Sel13.Name = "RadioButtonField4Sel13"
        Me.RadioButtonField4Sel13.Size = New System.Drawing.Size(33, 17)
        Me.RadioButtonField4Sel13.TabIndex = 15
        Me.RadioButtonField4Sel13.TabStop = True
        Me.RadioButtonField4Sel13.Text = "H"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField4Sel13, "Data is harmonic amplitude data (may optionally have an ending harmonic)")
        Me.RadioButtonField4Sel13.UseVisualStyleBackColor = True
        '
        'RadioButtonField4Sel12
        '
        Me.RadioButtonField4Sel12.AutoSize = True
        Me.RadioButtonField4Sel12.Location = New System.Drawing.Point(20, 305)
        Me.RadioButtonField4Sel12.Name = "RadioButtonField4Sel12"
        Me.RadioButtonField4Sel12.Size = New System.Drawing.Size(66, 17)
        Me.RadioButtonField4Sel12.TabIndex = 14
        Me.RadioButtonField4Sel12.TabStop = True
        Me.RadioButtonField4Sel12.Text = "THDSIG"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField4Sel12, "Data is the THD relative to AC amplitude (in %)")
        Me.RadioButtonField4Sel12.UseVisualStyleBackColor = True
        '
        'RadioButtonField4Sel11
        '
        Me.RadioButtonField4Sel11.AutoSize = True
        Me.RadioButtonField4Sel11.Location = New System.Drawing.Point(20, 280)
        Me.RadioButtonField4Sel11.Name = "RadioButtonField4Sel11"
        Me.RadioButtonField4Sel11.Size = New System.Drawing.Size(54, 17)
        Me.RadioButtonField4Sel11.TabIndex = 13
        Me.RadioButtonField4Sel11.TabStop = True
        Me.RadioButtonField4Sel11.Text = "THDF"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField4Sel11, "Data is the THD relative to fundamental amplitude (in %)")
        Me.RadioButtonField4Sel11.UseVisualStyleBackColor = True
        '
        'RadioButtonField4Sel10
        '
        Me.RadioButtonField4Sel10.AutoSize = True
        Me.RadioButtonField4Sel10.Location = New System.Drawing.Point(20, 255)
        Me.RadioButtonField4Sel10.Name = "RadioButtonField4Sel10"
        Me.RadioButtonField4Sel10.Size = New System.Drawing.Size(53, 17)
        Me.RadioButtonField4Sel10.TabIndex = 12
        Me.RadioButtonField4Sel10.TabStop = True
        Me.RadioButtonField4Sel10.Text = "LOPK"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField4Sel10, "Data is the lowest peak (including polarity)")
        Me.RadioButtonField4Sel10.UseVisualStyleBackColor = True
        '
        'RadioButtonField4Sel9
        '
        Me.RadioButtonField4Sel9.AutoSize = True
        Me.RadioButtonField4Sel9.Location = New System.Drawing.Point(20, 230)
        Me.RadioButtonField4Sel9.Name = "RadioButtonField4Sel9"
        Me.RadioButtonField4Sel9.Size = New System.Drawing.Size(50, 17)
        Me.RadioButtonField4Sel9.TabIndex = 11
        Me.RadioButtonField4Sel9.TabStop = True
        Me.RadioButtonField4Sel9.Text = "HIPK"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField4Sel9, "Data is the highest peak (including polarity)")
        Me.RadioButtonField4Sel9.UseVisualStyleBackColor = True
        '
        'RadioButtonField4Sel8
        '
        Me.RadioButtonField4Sel8.AutoSize = True
        Me.RadioButtonField4Sel8.Location = New System.Drawing.Point(20, 205)
        Me.RadioButtonField4Sel8.Name = "RadioButtonField4Sel8"
        Me.RadioButtonField4Sel8.Size = New System.Drawing.Size(39, 17)
        Me.RadioButtonField4Sel8.TabIndex = 10
        Me.RadioButtonField4Sel8.TabStop = True
        Me.RadioButtonField4Sel8.Text = "PK"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField4Sel8, "Data is the peak")
        Me.RadioButtonField4Sel8.UseVisualStyleBackColor = True
        '
        'RadioButtonField4Sel7
        '
        Me.RadioButtonField4Sel7.AutoSize = True
        Me.RadioButtonField4Sel7.Location = New System.Drawing.Point(20, 180)
        Me.RadioButtonField4Sel7.Name = "RadioButtonField4Sel7"
        Me.RadioButtonField4Sel7.Size = New System.Drawing.Size(38, 17)
        Me.RadioButtonField4Sel7.TabIndex = 9
        Me.RadioButtonField4Sel7.TabStop = True
        Me.RadioButtonField4Sel7.Text = "CF"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField4Sel7, "Data is the crest factor")
        Me.RadioButtonField4Sel7.UseVisualStyleBackColor = True
        '
        'RadioButtonField4Sel6
        '
        Me.RadioButtonField4Sel6.AutoSize = True
        Me.RadioButtonField4Sel6.Location = New System.Drawing.Point(20, 155)
        Me.RadioButtonField4Sel6.Name = "RadioButtonField4Sel6"
        Me.RadioButtonField4Sel6.Size = New System.Drawing.Size(37, 17)
        Me.RadioButtonField4Sel6.TabIndex = 8
        Me.RadioButtonField4Sel6.TabStop = True
        Me.RadioButtonField4Sel6.Text = "FF"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField4Sel6, "Data is the form factor")
        Me.RadioButtonField4Sel6.UseVisualStyleBackColor = True
        '
        'RadioButtonField4Sel5
        '
        Me.RadioButtonField4Sel5.AutoSize = True
        Me.RadioButtonField4Sel5.Location = New System.Drawing.Point(20, 130)
        Me.RadioButtonField4Sel5.Name = "RadioButtonField4Sel5"
        Me.RadioButtonField4Sel5.Size = New System.Drawing.Size(81, 17)
        Me.RadioButtonField4Sel5.TabIndex = 7
        Me.RadioButtonField4Sel5.TabStop = True
        Me.RadioButtonField4Sel5.Text = "RECTIFIED"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField4Sel5, "Data is the average rectified")
        Me.RadioButtonField4Sel5.UseVisualStyleBackColor = True
        '
        'RadioButtonField4Sel4
        '
        Me.RadioButtonField4Sel4.AutoSize = True
        Me.RadioButtonField4Sel4.Location = New System.Drawing.Point(20, 105)
        Me.RadioButtonField4Sel4.Name = "RadioButtonField4Sel4"
        Me.RadioButtonField4Sel4.Size = New System.Drawing.Size(76, 17)
        Me.RadioButtonField4Sel4.TabIndex = 6
        Me.RadioButtonField4Sel4.TabStop = True
        Me.RadioButtonField4Sel4.Text = "COUPLED"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField4Sel4, "Data is the DC, AC, or ACDC component as configured for the VPA")
        Me.RadioButtonField4Sel4.UseVisualStyleBackColor = True
        '
        'RadioButtonField4Sel3
        '
        Me.RadioButtonField4Sel3.AutoSize = True
        Me.RadioButtonField4Sel3.Location = New System.Drawing.Point(20, 80)
        Me.RadioButtonField4Sel3.Name = "RadioButtonField4Sel3"
        Me.RadioButtonField4Sel3.Size = New System.Drawing.Size(54, 17)
        Me.RadioButtonField4Sel3.TabIndex = 5
        Me.RadioButtonField4Sel3.TabStop = True
        Me.RadioButtonField4Sel3.Text = "ACDC"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField4Sel3, "Data is the ACDC component")
        Me.RadioButtonField4Sel3.UseVisualStyleBackColor = True
        '
        'RadioButtonField4Sel2
        '
        Me.RadioButtonField4Sel2.AutoSize = True
        Me.RadioButtonField4Sel2.Location = New System.Drawing.Point(20, 55)
        Me.RadioButtonField4Sel2.Name = "RadioButtonField4Sel2"
        Me.RadioButtonField4Sel2.Size = New System.Drawing.Size(39, 17)
        Me.RadioButtonField4Sel2.TabIndex = 4
        Me.RadioButtonField4Sel2.TabStop = True
        Me.RadioButtonField4Sel2.Text = "AC"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField4Sel2, "Data is the AC component")
        Me.RadioButtonField4Sel2.UseVisualStyleBackColor = True
        '
        'RadioButtonField4Sel1
        '
        Me.RadioButtonField4Sel1.AutoSize = True
        Me.RadioButtonField4Sel1.Location = New System.Drawing.Point(20, 30)
        Me.RadioButtonField4Sel1.Name = "RadioButtonField4Sel1"
        Me.RadioButtonField4Sel1.Size = New System.Drawing.Size(40, 17)
        Me.RadioButtonField4Sel1.TabIndex = 3
        Me.RadioButtonField4Sel1.TabStop = True
        Me.RadioButtonField4Sel1.Text = "DC"
        Me.ToolTip1.SetToolTip(Me.RadioButtonField4Sel1, "Data is the DC component")
        Me.RadioButtonField4Sel1.UseVisualStyleBackColor = True
        '
        'ButtonField4Prev
        '
        Me.ButtonField4Prev.Location = New System.Drawing.Point(6, 358)
        Me.ButtonField4Prev.Name = "ButtonField4Prev"
        Me.ButtonField4Prev.Size = New System.Drawing.Size(72, 22)
        Me.ButtonField4Prev.TabIndex = 1
        Me.ButtonField4Prev.Text = "Previous"
        Me.ButtonField4Prev.UseVisualStyleBackColor = True
        '
        'ButtonField4Next
        '
        Me.ButtonField4Next.Location = New System.Drawing.Point(222, 358)
        Me.ButtonField4Next.Name = "ButtonField4Next"
        Me.ButtonField4Next.Size = New System.Drawing.Size(72, 22)
        Me.ButtonField4Next.TabIndex = 2
        Me.ButtonField4Next.Text = "Next"
        Me.ButtonField4Next.UseVisualStyleBackColor = True
        '
        'GroupBoxField5
        '
        Me.GroupBoxField5.BackColor = System.Drawing.SystemColors.ControlDark
        Me.GroupBoxField5.Controls.Add(Me.LabelField5EndingHarmonic)
        Me.GroupBoxField5.Controls.Add(Me.NumericUpDownField5EndH)
        Me.GroupBoxField5.Controls.Add(Me.ButtonField5Prev)
        Me.GroupBoxField5.Controls.Add(Me.ButtonField5Next)
        Me.GroupBoxField5.Location = New System.Drawing.Point(15, 16)
        Me.GroupBoxField5.Name = "GroupBoxField5"
        Me.GroupBoxField5.Size = New System.Drawing.Size(300, 390)
        Me.GroupBoxField5.TabIndex = 72
        Me.GroupBoxField5.TabStop = False
        Me.GroupBoxField5.Text = "Field 5 - Harmonic Number"
        '
        'LabelField5EndingHarmonic
        '
        Me.LabelField5EndingHarmonic.AutoSize = True
        Me.LabelField5EndingHarmonic.Location = New System.Drawing.Point(20, 30)
        Me.LabelField5EndingHarmonic.Name = "LabelField5EndingHarmonic"
        Me.LabelField5EndingHarmonic.Size = New System.Drawing.Size(91, 13)
        Me.LabelField5EndingHarmonic.TabIndex = 6
        Me.LabelField5EndingHarmonic.Text = "Ending Harmonic:"
        '
        'NumericUpDownField5EndH
        '
        Me.NumericUpDownField5EndH.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDownField5EndH.Location = New System.Drawing.Point(117, 26)
        Me.NumericUpDownField5EndH.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDownField5EndH.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDownField5EndH.Name = "NumericUpDownField5EndH"
        Me.NumericUpDownField5EndH.Size = New System.Drawing.Size(71, 22)
        Me.NumericUpDownField5EndH.TabIndex = 5
        Me.NumericUpDownField5EndH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDownField5EndH.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ButtonField5Prev
        '
        Me.ButtonField5Prev.Location = New System.Drawing.Point(6, 358)
        Me.ButtonField5Prev.Name = "ButtonField5Prev"
        Me.ButtonField5Prev.Size = New System.Drawing.Size(72, 22)
        Me.ButtonField5Prev.TabIndex = 4
        Me.ButtonField5Prev.Text = "Previous"
        Me.ButtonField5Prev.UseVisualStyleBackColor = True
        '
        'ButtonField5Next
        '
        Me.ButtonField5Next.Location = New System.Drawing.Point(222, 358)
        Me.ButtonField5Next.Name = "ButtonField5Next"
        Me.ButtonField5Next.Size = New System.Drawing.Size(72, 22)
        Me.ButtonField5Next.TabIndex = 3
        Me.ButtonField5Next.Text = "Next"
        Me.ButtonField5Next.UseVisualStyleBackColor = True
        '
        'ButtonUndo
        '
        Me.ButtonUndo.Enabled = False
        Me.ButtonUndo.Location = New System.Drawing.Point(371, 30)
        Me.ButtonUndo.Name = "ButtonUndo"
        Me.ButtonUndo.Size = New System.Drawing.Size(75, 23)
        Me.ButtonUndo.TabIndex = 73
        Me.ButtonUndo.Text = "Undo"
        Me.ToolTip1.SetToolTip(Me.ButtonUndo, "(Hotkey: CTRL - Z)")
        Me.ButtonUndo.UseVisualStyleBackColor = True
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(17, 30)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSave.TabIndex = 74
        Me.ButtonSave.Text = "Save"
        Me.ToolTip1.SetToolTip(Me.ButtonSave, "Save to file.")
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'GroupBoxTextJustification
        '
        Me.GroupBoxTextJustification.BackColor = System.Drawing.SystemColors.ControlDark
        Me.GroupBoxTextJustification.Controls.Add(Me.ButtonTextJustificationPrevious)
        Me.GroupBoxTextJustification.Controls.Add(Me.RadioButtonTextJustificationRight)
        Me.GroupBoxTextJustification.Controls.Add(Me.RadioButtonTextJustificationCenter)
        Me.GroupBoxTextJustification.Controls.Add(Me.RadioButtonTextJustificationLeft)
        Me.GroupBoxTextJustification.Controls.Add(Me.ButtonTextJustificationNext)
        Me.GroupBoxTextJustification.Location = New System.Drawing.Point(15, 16)
        Me.GroupBoxTextJustification.Name = "GroupBoxTextJustification"
        Me.GroupBoxTextJustification.Size = New System.Drawing.Size(300, 390)
        Me.GroupBoxTextJustification.TabIndex = 68
        Me.GroupBoxTextJustification.TabStop = False
        Me.GroupBoxTextJustification.Text = "Text Justification"
        '
        'ButtonTextJustificationPrevious
        '
        Me.ButtonTextJustificationPrevious.Location = New System.Drawing.Point(6, 358)
        Me.ButtonTextJustificationPrevious.Name = "ButtonTextJustificationPrevious"
        Me.ButtonTextJustificationPrevious.Size = New System.Drawing.Size(72, 22)
        Me.ButtonTextJustificationPrevious.TabIndex = 21
        Me.ButtonTextJustificationPrevious.Text = "Previous"
        Me.ButtonTextJustificationPrevious.UseVisualStyleBackColor = True
        '
        'RadioButtonTextJustificationRight
        '
        Me.RadioButtonTextJustificationRight.AutoSize = True
        Me.RadioButtonTextJustificationRight.Location = New System.Drawing.Point(20, 90)
        Me.RadioButtonTextJustificationRight.Name = "RadioButtonTextJustificationRight"
        Me.RadioButtonTextJustificationRight.Size = New System.Drawing.Size(50, 17)
        Me.RadioButtonTextJustificationRight.TabIndex = 20
        Me.RadioButtonTextJustificationRight.TabStop = True
        Me.RadioButtonTextJustificationRight.Text = "Right"
        Me.RadioButtonTextJustificationRight.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.RadioButtonTextJustificationRight, "Selection for right justifying the cell's contents.")
        Me.RadioButtonTextJustificationRight.UseVisualStyleBackColor = True
        '
        'RadioButtonTextJustificationCenter
        '
        Me.RadioButtonTextJustificationCenter.AutoSize = True
        Me.RadioButtonTextJustificationCenter.Location = New System.Drawing.Point(20, 60)
        Me.RadioButtonTextJustificationCenter.Name = "RadioButtonTextJustificationCenter"
        Me.RadioButtonTextJustificationCenter.Size = New System.Drawing.Size(56, 17)
        Me.RadioButtonTextJustificationCenter.TabIndex = 19
        Me.RadioButtonTextJustificationCenter.TabStop = True
        Me.RadioButtonTextJustificationCenter.Text = "Center"
        Me.RadioButtonTextJustificationCenter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.RadioButtonTextJustificationCenter, "Selection for center justifying the cell's contents.")
        Me.RadioButtonTextJustificationCenter.UseVisualStyleBackColor = True
        '
        'RadioButtonTextJustificationLeft
        '
        Me.RadioButtonTextJustificationLeft.AutoSize = True
        Me.RadioButtonTextJustificationLeft.Location = New System.Drawing.Point(20, 30)
        Me.RadioButtonTextJustificationLeft.Name = "RadioButtonTextJustificationLeft"
        Me.RadioButtonTextJustificationLeft.Size = New System.Drawing.Size(43, 17)
        Me.RadioButtonTextJustificationLeft.TabIndex = 18
        Me.RadioButtonTextJustificationLeft.TabStop = True
        Me.RadioButtonTextJustificationLeft.Text = "Left"
        Me.ToolTip1.SetToolTip(Me.RadioButtonTextJustificationLeft, "Selection for left justifying the cell's contents.")
        Me.RadioButtonTextJustificationLeft.UseVisualStyleBackColor = True
        '
        'ButtonTextJustificationNext
        '
        Me.ButtonTextJustificationNext.Location = New System.Drawing.Point(222, 358)
        Me.ButtonTextJustificationNext.Name = "ButtonTextJustificationNext"
        Me.ButtonTextJustificationNext.Size = New System.Drawing.Size(72, 22)
        Me.ButtonTextJustificationNext.TabIndex = 3
        Me.ButtonTextJustificationNext.Text = "Next"
        Me.ButtonTextJustificationNext.UseVisualStyleBackColor = True
        '
        'ButtonLoad
        '
        Me.ButtonLoad.Location = New System.Drawing.Point(98, 30)
        Me.ButtonLoad.Name = "ButtonLoad"
        Me.ButtonLoad.Size = New System.Drawing.Size(75, 23)
        Me.ButtonLoad.TabIndex = 75
        Me.ButtonLoad.Text = "Load"
        Me.ToolTip1.SetToolTip(Me.ButtonLoad, "Load from file.")
        Me.ButtonLoad.UseVisualStyleBackColor = True
        '
        'ButtonCellOptionsCopy
        '
        Me.ButtonCellOptionsCopy.Location = New System.Drawing.Point(25, 20)
        Me.ButtonCellOptionsCopy.Name = "ButtonCellOptionsCopy"
        Me.ButtonCellOptionsCopy.Size = New System.Drawing.Size(95, 22)
        Me.ButtonCellOptionsCopy.TabIndex = 1
        Me.ButtonCellOptionsCopy.Text = "Copy Cell"
        Me.ToolTip1.SetToolTip(Me.ButtonCellOptionsCopy, "Copies the presently selected cell. (Hotkey: CTRL+C)")
        Me.ButtonCellOptionsCopy.UseVisualStyleBackColor = True
        '
        'ButtonCellOptionsCut
        '
        Me.ButtonCellOptionsCut.Location = New System.Drawing.Point(25, 50)
        Me.ButtonCellOptionsCut.Name = "ButtonCellOptionsCut"
        Me.ButtonCellOptionsCut.Size = New System.Drawing.Size(95, 22)
        Me.ButtonCellOptionsCut.TabIndex = 2
        Me.ButtonCellOptionsCut.Text = "Cut Cell"
        Me.ToolTip1.SetToolTip(Me.ButtonCellOptionsCut, "Cuts the presently selected cell. (Hotkey: CTRL+X)")
        Me.ButtonCellOptionsCut.UseVisualStyleBackColor = True
        '
        'ButtonCellOptionsPaste
        '
        Me.ButtonCellOptionsPaste.Enabled = False
        Me.ButtonCellOptionsPaste.Location = New System.Drawing.Point(175, 20)
        Me.ButtonCellOptionsPaste.Name = "ButtonCellOptionsPaste"
        Me.ButtonCellOptionsPaste.Size = New System.Drawing.Size(95, 22)
        Me.ButtonCellOptionsPaste.TabIndex = 3
        Me.ButtonCellOptionsPaste.Text = "Paste Cell"
        Me.ToolTip1.SetToolTip(Me.ButtonCellOptionsPaste, "Pastes to the presently selected cell. (Hotkey: CTRL+V)")
        Me.ButtonCellOptionsPaste.UseVisualStyleBackColor = True
        '
        'ButtonRedo
        '
        Me.ButtonRedo.Enabled = False
        Me.ButtonRedo.Location = New System.Drawing.Point(452, 30)
        Me.ButtonRedo.Name = "ButtonRedo"
        Me.ButtonRedo.Size = New System.Drawing.Size(75, 23)
        Me.ButtonRedo.TabIndex = 76
        Me.ButtonRedo.Text = "Redo"
        Me.ToolTip1.SetToolTip(Me.ButtonRedo, "(Hotkey: CTRL - Y)")
        Me.ButtonRedo.UseVisualStyleBackColor = True
        '
        'RadioButtonNotShowMeasUnits
        '
        Me.RadioButtonNotShowMeasUnits.AutoSize = True
        Me.RadioButtonNotShowMeasUnits.Location = New System.Drawing.Point(20, 60)
        Me.RadioButtonNotShowMeasUnits.Name = "RadioButtonNotShowMeasUnits"
        Me.RadioButtonNotShowMeasUnits.Size = New System.Drawing.Size(183, 17)
        Me.RadioButtonNotShowMeasUnits.TabIndex = 21
        Me.RadioButtonNotShowMeasUnits.TabStop = True
        Me.RadioButtonNotShowMeasUnits.Text = "Do Not Show Measurement Units"
        Me.ToolTip1.SetToolTip(Me.RadioButtonNotShowMeasUnits, "Selection to omit the measurement unit from displaying.")
        Me.RadioButtonNotShowMeasUnits.UseVisualStyleBackColor = True
        '
        'RadioButtonShowMeasUnits
        '
        Me.RadioButtonShowMeasUnits.AutoSize = True
        Me.RadioButtonShowMeasUnits.Location = New System.Drawing.Point(20, 30)
        Me.RadioButtonShowMeasUnits.Name = "RadioButtonShowMeasUnits"
        Me.RadioButtonShowMeasUnits.Size = New System.Drawing.Size(146, 17)
        Me.RadioButtonShowMeasUnits.TabIndex = 20
        Me.RadioButtonShowMeasUnits.TabStop = True
        Me.RadioButtonShowMeasUnits.Text = "Show Measurement Units"
        Me.ToolTip1.SetToolTip(Me.RadioButtonShowMeasUnits, "Selection to display the measurement units.")
        Me.RadioButtonShowMeasUnits.UseVisualStyleBackColor = True
        '
        'ButtonCellOptionsDelete
        '
        Me.ButtonCellOptionsDelete.Location = New System.Drawing.Point(175, 50)
        Me.ButtonCellOptionsDelete.Name = "ButtonCellOptionsDelete"
        Me.ButtonCellOptionsDelete.Size = New System.Drawing.Size(95, 22)
        Me.ButtonCellOptionsDelete.TabIndex = 0
        Me.ButtonCellOptionsDelete.Text = "Delete Cell"
        Me.ToolTip1.SetToolTip(Me.ButtonCellOptionsDelete, "Deletes the presently selected cell. (Hotkey: DEL)")
        Me.ButtonCellOptionsDelete.UseVisualStyleBackColor = True
        '
        'ButtonExportToPA900
        '
        Me.ButtonExportToPA900.Location = New System.Drawing.Point(18, 60)
        Me.ButtonExportToPA900.Name = "ButtonExportToPA900"
        Me.ButtonExportToPA900.Size = New System.Drawing.Size(74, 38)
        Me.ButtonExportToPA900.TabIndex = 80
        Me.ButtonExportToPA900.Text = "Export To " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "PA900"
        Me.ToolTip1.SetToolTip(Me.ButtonExportToPA900, "Export active screen directly to the analyzer.")
        Me.ButtonExportToPA900.UseVisualStyleBackColor = True
        '
        'ButtonImportFromPA900
        '
        Me.ButtonImportFromPA900.Location = New System.Drawing.Point(98, 59)
        Me.ButtonImportFromPA900.Name = "ButtonImportFromPA900"
        Me.ButtonImportFromPA900.Size = New System.Drawing.Size(74, 38)
        Me.ButtonImportFromPA900.TabIndex = 79
        Me.ButtonImportFromPA900.Text = "Import From PA900"
        Me.ToolTip1.SetToolTip(Me.ButtonImportFromPA900, "Import active screen directly from the analyzer.")
        Me.ButtonImportFromPA900.UseVisualStyleBackColor = True
        '
        'ButtonCommsOptions
        '
        Me.ButtonCommsOptions.Location = New System.Drawing.Point(371, 75)
        Me.ButtonCommsOptions.Name = "ButtonCommsOptions"
        Me.ButtonCommsOptions.Size = New System.Drawing.Size(264, 23)
        Me.ButtonCommsOptions.TabIndex = 77
        Me.ButtonCommsOptions.Text = "Communications Options"
        Me.ToolTip1.SetToolTip(Me.ButtonCommsOptions, "Adjust the communication settings for interfacing with the analyzer.")
        Me.ButtonCommsOptions.UseVisualStyleBackColor = True
        '
        'GroupBoxMeasUnits
        '
        Me.GroupBoxMeasUnits.BackColor = System.Drawing.SystemColors.ControlDark
        Me.GroupBoxMeasUnits.Controls.Add(Me.RadioButtonNotShowMeasUnits)
        Me.GroupBoxMeasUnits.Controls.Add(Me.RadioButtonShowMeasUnits)
        Me.GroupBoxMeasUnits.Controls.Add(Me.ButtonMeasUnitsPrev)
        Me.GroupBoxMeasUnits.Controls.Add(Me.ButtonMeasUnitsNext)
        Me.GroupBoxMeasUnits.Location = New System.Drawing.Point(15, 16)
        Me.GroupBoxMeasUnits.Name = "GroupBoxMeasUnits"
        Me.GroupBoxMeasUnits.Size = New System.Drawing.Size(300, 390)
        Me.GroupBoxMeasUnits.TabIndex = 73
        Me.GroupBoxMeasUnits.TabStop = False
        Me.GroupBoxMeasUnits.Text = "Measurement Units"
        '
        'ButtonMeasUnitsPrev
        '
        Me.ButtonMeasUnitsPrev.Location = New System.Drawing.Point(6, 358)
        Me.ButtonMeasUnitsPrev.Name = "ButtonMeasUnitsPrev"
        Me.ButtonMeasUnitsPrev.Size = New System.Drawing.Size(72, 22)
        Me.ButtonMeasUnitsPrev.TabIndex = 4
        Me.ButtonMeasUnitsPrev.Text = "Previous"
        Me.ButtonMeasUnitsPrev.UseVisualStyleBackColor = True
        '
        'ButtonMeasUnitsNext
        '
        Me.ButtonMeasUnitsNext.Location = New System.Drawing.Point(222, 358)
        Me.ButtonMeasUnitsNext.Name = "ButtonMeasUnitsNext"
        Me.ButtonMeasUnitsNext.Size = New System.Drawing.Size(72, 22)
        Me.ButtonMeasUnitsNext.TabIndex = 3
        Me.ButtonMeasUnitsNext.Text = "Next"
        Me.ButtonMeasUnitsNext.UseVisualStyleBackColor = True
        '
        'GroupBoxEditCellArea
        '
        Me.GroupBoxEditCellArea.Controls.Add(Me.GroupBoxField4)
        Me.GroupBoxEditCellArea.Controls.Add(Me.GroupBoxField3)
        Me.GroupBoxEditCellArea.Controls.Add(Me.GroupBoxField2)
        Me.GroupBoxEditCellArea.Controls.Add(Me.GroupBoxCreatedCell)
        Me.GroupBoxEditCellArea.Controls.Add(Me.GroupBoxField1)
        Me.GroupBoxEditCellArea.Controls.Add(Me.GroupBoxMeasUnits)
        Me.GroupBoxEditCellArea.Controls.Add(Me.GroupBoxTextJustification)
        Me.GroupBoxEditCellArea.Controls.Add(Me.GroupBoxField5)
        Me.GroupBoxEditCellArea.Controls.Add(Me.GroupBoxTextEntry)
        Me.GroupBoxEditCellArea.Controls.Add(Me.GroupBoxTextColor)
        Me.GroupBoxEditCellArea.Controls.Add(Me.GroupBoxDataText)
        Me.GroupBoxEditCellArea.Controls.Add(Me.GroupBoxTextSize)
        Me.GroupBoxEditCellArea.Location = New System.Drawing.Point(668, 10)
        Me.GroupBoxEditCellArea.Name = "GroupBoxEditCellArea"
        Me.GroupBoxEditCellArea.Size = New System.Drawing.Size(330, 540)
        Me.GroupBoxEditCellArea.TabIndex = 76
        Me.GroupBoxEditCellArea.TabStop = False
        Me.GroupBoxEditCellArea.Text = "Edit/Create Cells:"
        '
        'GroupBoxCreatedCell
        '
        Me.GroupBoxCreatedCell.Controls.Add(Me.ButtonCellOptionsPaste)
        Me.GroupBoxCreatedCell.Controls.Add(Me.ButtonCellOptionsCut)
        Me.GroupBoxCreatedCell.Controls.Add(Me.ButtonCellOptionsCopy)
        Me.GroupBoxCreatedCell.Controls.Add(Me.ButtonCellOptionsDelete)
        Me.GroupBoxCreatedCell.Location = New System.Drawing.Point(15, 425)
        Me.GroupBoxCreatedCell.Name = "GroupBoxCreatedCell"
        Me.GroupBoxCreatedCell.Size = New System.Drawing.Size(300, 111)
        Me.GroupBoxCreatedCell.TabIndex = 74
        Me.GroupBoxCreatedCell.TabStop = False
        Me.GroupBoxCreatedCell.Text = "Selected Cell Options:"
        '
        'GroupBoxCellArea
        '
        Me.GroupBoxCellArea.Location = New System.Drawing.Point(12, 10)
        Me.GroupBoxCellArea.Name = "GroupBoxCellArea"
        Me.GroupBoxCellArea.Size = New System.Drawing.Size(650, 425)
        Me.GroupBoxCellArea.TabIndex = 77
        Me.GroupBoxCellArea.TabStop = False
        Me.GroupBoxCellArea.Text = "Custom Screen:"
        '
        'GroupBoxOptionsAndControls
        '
        Me.GroupBoxOptionsAndControls.Controls.Add(Me.ButtonExportToPA900)
        Me.GroupBoxOptionsAndControls.Controls.Add(Me.ButtonImportFromPA900)
        Me.GroupBoxOptionsAndControls.Controls.Add(Me.ButtonCommsOptions)
        Me.GroupBoxOptionsAndControls.Controls.Add(Me.ButtonRedo)
        Me.GroupBoxOptionsAndControls.Controls.Add(Me.ButtonLoad)
        Me.GroupBoxOptionsAndControls.Controls.Add(Me.ButtonSave)
        Me.GroupBoxOptionsAndControls.Controls.Add(Me.ButtonUndo)
        Me.GroupBoxOptionsAndControls.Controls.Add(Me.ButtonClearScreen)
        Me.GroupBoxOptionsAndControls.Location = New System.Drawing.Point(12, 435)
        Me.GroupBoxOptionsAndControls.Name = "GroupBoxOptionsAndControls"
        Me.GroupBoxOptionsAndControls.Size = New System.Drawing.Size(650, 115)
        Me.GroupBoxOptionsAndControls.TabIndex = 78
        Me.GroupBoxOptionsAndControls.TabStop = False
        Me.GroupBoxOptionsAndControls.Text = "Options and Controls:"
        '
        'GroupBoxGetStarted
        '
        Me.GroupBoxGetStarted.Controls.Add(Me.LabelGetStartedText)
        Me.GroupBoxGetStarted.Location = New System.Drawing.Point(668, 10)
        Me.GroupBoxGetStarted.Name = "GroupBoxGetStarted"
        Me.GroupBoxGetStarted.Size = New System.Drawing.Size(330, 540)
        Me.GroupBoxGetStarted.TabIndex = 79
        Me.GroupBoxGetStarted.TabStop = False
        '
        'LabelGetStartedText
        '
        Me.LabelGetStartedText.AutoSize = True
        Me.LabelGetStartedText.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGetStartedText.Location = New System.Drawing.Point(72, 237)
        Me.LabelGetStartedText.Name = "LabelGetStartedText"
        Me.LabelGetStartedText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelGetStartedText.Size = New System.Drawing.Size(188, 62)
        Me.LabelGetStartedText.TabIndex = 0
        Me.LabelGetStartedText.Text = "Click on a cell " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " to get started"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(1008, 562)
        Me.Controls.Add(Me.GroupBoxGetStarted)
        Me.Controls.Add(Me.GroupBoxOptionsAndControls)
        Me.Controls.Add(Me.GroupBoxCellArea)
        Me.Controls.Add(Me.GroupBoxEditCellArea)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "DorleTix PA900 Screen Editor"
        Me.GroupBoxDataText.ResumeLayout(False)
        Me.GroupBoxDataText.PerformLayout()
        Me.GroupBoxTextEntry.ResumeLayout(False)
        Me.GroupBoxTextEntry.PerformLayout()
        Me.GroupBoxTextColor.ResumeLayout(False)
        Me.GroupBoxTextColor.PerformLayout()
        Me.GroupBoxTextSize.ResumeLayout(False)
        Me.GroupBoxTextSize.PerformLayout()
        Me.GroupBoxField1.ResumeLayout(False)
        Me.GroupBoxField1.PerformLayout()
        Me.GroupBoxField2.ResumeLayout(False)
        Me.GroupBoxField2.PerformLayout()
        CType(Me.NumericUpDownField2A, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownField2CH, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxField3.ResumeLayout(False)
        Me.GroupBoxField3.PerformLayout()
        Me.GroupBoxField4.ResumeLayout(False)
        Me.GroupBoxField4.PerformLayout()
        CType(Me.NumericUpDownField4PercentS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownField4Percent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownField4P, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDownField4H, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxField5.ResumeLayout(False)
        Me.GroupBoxField5.PerformLayout()
        CType(Me.NumericUpDownField5EndH, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxTextJustification.ResumeLayout(False)
        Me.GroupBoxTextJustification.PerformLayout()
        Me.GroupBoxMeasUnits.ResumeLayout(False)
        Me.GroupBoxMeasUnits.PerformLayout()
        Me.GroupBoxEditCellArea.ResumeLayout(False)
        Me.GroupBoxCreatedCell.ResumeLayout(False)
        Me.GroupBoxOptionsAndControls.ResumeLayout(False)
        Me.GroupBoxGetStarted.ResumeLayout(False)
        Me.GroupBoxGetStarted.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
