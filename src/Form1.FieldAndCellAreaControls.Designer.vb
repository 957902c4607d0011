Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents NumericUpDownField4Percent As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownField4P As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownField4H As System.Windows.Forms.NumericUpDown
    Friend WithEvents RadioButtonField4Sel23 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField4Sel22 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField4Sel21 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField4Sel20 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField4Sel19 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField4Sel18 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField4Sel17 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField4Sel16 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField4Sel15 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField4Sel14 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField4Sel13 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField4Sel12 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField4Sel11 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField4Sel10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField4Sel9 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField4Sel8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField4Sel7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField4Sel6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField4Sel5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField4Sel4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField4Sel3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField4Sel2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField4Sel1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxMeasUnits As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonNotShowMeasUnits As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonShowMeasUnits As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonMeasUnitsPrev As System.Windows.Forms.Button
    Friend WithEvents ButtonMeasUnitsNext As System.Windows.Forms.Button
    Friend WithEvents GroupBoxEditCellArea As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxCreatedCell As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonCellOptionsDelete As System.Windows.Forms.Button
    Friend WithEvents GroupBoxCellArea As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxOptionsAndControls As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonRedo As System.Windows.Forms.Button
    Friend WithEvents GroupBoxGetStarted As System.Windows.Forms.GroupBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ButtonCellOptionsPaste As System.Windows.Forms.Button
    Friend WithEvents ButtonCellOptionsCut As System.Windows.Forms.Button
    Friend WithEvents ButtonCellOptionsCopy As System.Windows.Forms.Button
End Class
