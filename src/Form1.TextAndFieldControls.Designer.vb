Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBoxTextEntry As System.Windows.Forms.TextBox
    Friend WithEvents ButtonClearScreen As System.Windows.Forms.Button
    Friend WithEvents GroupBoxDataText As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonDataTextNext As System.Windows.Forms.Button
    Friend WithEvents GroupBoxTextEntry As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonTextEntryPrevious As System.Windows.Forms.Button
    Friend WithEvents ButtonTextEntryCreateCell As System.Windows.Forms.Button
    Friend WithEvents ButtonTextColorNext As System.Windows.Forms.Button
    Friend WithEvents ButtonTextColorPrevious As System.Windows.Forms.Button
    Friend WithEvents GroupBoxTextColor As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonChangeColor As System.Windows.Forms.Button
    Friend WithEvents LabelTextColor As System.Windows.Forms.Label
    Friend WithEvents RadioButtonDataTextText As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonDataTextData As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxTextSize As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonTextSizeLg As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonTextSizeMedLg As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonTextSizeMedSml As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonTextSizeSml As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonTextSizeNext As System.Windows.Forms.Button
    Friend WithEvents GroupBoxField1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonField1Sel7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField1Sel6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField1Sel5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField1Sel4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField1Sel3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField1Sel2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField1Sel1 As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonField1Prev As System.Windows.Forms.Button
    Friend WithEvents ButtonField1Next As System.Windows.Forms.Button
    Friend WithEvents GroupBoxField2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonField2Sel5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField2Sel4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField2Sel3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField2Sel2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField2Sel1 As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonField2Prev As System.Windows.Forms.Button
    Friend WithEvents ButtonField2Next As System.Windows.Forms.Button
    Friend WithEvents GroupBoxField3 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonField3Sel13 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField3Sel12 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField3Sel11 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField3Sel10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonField3Sel9 As System.Windows.Forms.RadioButton
End Class
