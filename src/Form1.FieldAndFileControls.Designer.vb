Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents RadioButtonField3Sel8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField3Sel7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField3Sel6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField3Sel5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField3Sel4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField3Sel3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField3Sel2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField3Sel1 As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonField3Prev As System.Windows.Forms.Button
    Friend WithEvents ButtonField3Next As System.Windows.Forms.Button
    Friend WithEvents GroupBoxField4 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonField4Prev As System.Windows.Forms.Button
    Friend WithEvents ButtonField4Next As System.Windows.Forms.Button
    Friend WithEvents NumericUpDownField2A As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDownField2CH As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBoxField5 As System.Windows.Forms.GroupBox
    Friend WithEvents LabelField5EndingHarmonic As System.Windows.Forms.Label
    Friend WithEvents NumericUpDownField5EndH As System.Windows.Forms.NumericUpDown
    Friend WithEvents ButtonField5Prev As System.Windows.Forms.Button
    Friend WithEvents ButtonField5Next As System.Windows.Forms.Button
    Friend WithEvents ButtonDataTextPrev As System.Windows.Forms.Button
    Friend WithEvents ButtonUndo As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents GroupBoxTextJustification As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonTextJustificationRight As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonTextJustificationCenter As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonTextJustificationLeft As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonTextJustificationNext As System.Windows.Forms.Button
    Friend WithEvents ButtonTextJustificationPrevious As System.Windows.Forms.Button
    Friend WithEvents ButtonLoad As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents RadioButtonField1Sel19 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField1Sel18 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField1Sel17 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField1Sel16 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField1Sel15 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField1Sel14 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField1Sel13 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField1Sel12 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField1Sel11 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField1Sel10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField1Sel9 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField1Sel8 As System.Windows.Forms.RadioButton
End Class
