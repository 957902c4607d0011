''' <summary>
''' The label a cell puts over itself to show its text. It sizes itself to the text, so the cell
''' can justify it from its width.
''' </summary>
Public Class PA900CellTextLabel
    Inherits System.Windows.Forms.Label

    Public Sub New()
        Me.AutoSize = True
    End Sub

End Class
