Partial Class PA900ScreenCell
    Inherits System.Windows.Forms.Panel

    Public WithEvents CellText As PA900CellTextLabel
End Class
