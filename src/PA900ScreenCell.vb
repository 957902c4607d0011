''' <summary>
''' Shows one cell of Form1's 57-cell grid, indexed 0 to 56 in Form1.Cells, as a bordered panel with
''' a text label. A click toggles selection and loads Form1's editing controls. Dragging the cell
''' snapshots the grid for undo, copies its content into the drag data and paints legal drop targets
''' goldenrod. DragEnter accepts a drop only on a goldenrod cell, so background color carries
''' eligibility from the source to the targets. A drop copies the content field by field, then
''' CheckObject resizes the panel and AddCellText rebuilds its label and tooltip.
''' </summary>
Public Class PA900ScreenCell
    Inherits System.Windows.Forms.Panel

    ''' <summary>
    ''' True for the selected cell. MouseUp and DragCell clear it on every cell before setting it,
    ''' and the cleanup after a drag keeps the color of any cell still flagged.
    ''' </summary>
    Public isActivated As Boolean = False
    Public HasText As Boolean = False
    ''' <summary>
    ''' Scratch position for the label, built up with Offset in AddCellText and reset to Point.Empty
    ''' after use, so each call starts from the origin.
    ''' </summary>
    Public CenterPoint As Point = Point.Empty
    ''' <summary>
    ''' The content this cell displays; isInitialized marks the cell as occupied, and dragging out
    ''' of a non-holder cell replaces it with a fresh, empty object.
    ''' </summary>
    Public ContainedObject As New DataTypeObject
    ''' <summary>
    ''' Controls layout: header cells are never resized, right and bottom cells are excluded from
    ''' some drop targets, and holder cells keep their content when dragged.
    ''' </summary>
    Public CellType As CellTypes
    ''' <summary>
    ''' Background color saved in DragEnter so DragLeave can restore the goldenrod or black marking.
    ''' </summary>
    Private PrevColor As Color
    ''' <summary>
    ''' Copy of the dragged content, passed as the drag data; on the drop side it is replaced by the
    ''' object received.
    ''' </summary>
    Private HolderObject As New DataTypeObject
    Public CellNumber As Integer
    Public Row As Integer
    Public Column As Integer
    Public ToolTipText As String = ""

    ''' <summary>
    ''' Absolute distance on each axis between the press point and the current pointer position.
    ''' </summary>
    Private deltax As Integer = 0, deltay As Integer = 0
    ''' <summary>
    ''' Press point, relative to whichever control raised MouseDown: the panel or its label.
    ''' </summary>
    Private downx As Integer = 0, downy As Integer = 0

    ''' <summary>
    ''' Effect returned by DoDragDrop; None means no cell accepted the drop.
    ''' </summary>
    Private dragsource As DragDropEffects

    Public Enum CellTypes
        HeaderCell

        NormalCell

        BottomCell

        RightCell

        ''' <summary>
        ''' A source cell whose content is copied, not moved, because DragCell skips clearing it.
        ''' </summary>
        HolderCell
    End Enum

    ''' <summary>
    ''' Default 150 by 25 matches the smallest content size in CheckObject; AllowDrop lets the cell
    ''' act as a drop target.
    ''' </summary>
    Public Sub New()

        Me.BackColor = Color.Black
        Me.ForeColor = Color.White
        Me.Visible = True
        Me.Height = 25
        Me.Width = 150
        Me.AutoSize = False
        Me.AllowDrop = True

    End Sub

    ''' <summary>
    ''' Draws a gray outline on every repaint so empty black cells stay visible against each other.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)

        Dim rectPanelBorder As New Rectangle(0, 0, Me.Width, Me.Height)

        e.Graphics.DrawRectangle(Pens.Gray, rectPanelBorder) 'code here executes every repaint event.

    End Sub

    ''' <summary>
    ''' Also handles the label, so pressing on the text starts a drag the same way as pressing on
    ''' the panel.
    ''' </summary>
    Private Sub Me_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown, CellText.MouseDown

        Me.downx = e.X
        Me.downy = e.Y

    End Sub

    ''' <summary>
    ''' Example: a press at (10,10) followed by a move to (13,16) gives deltax 3 and deltay 6, so
    ''' the drag starts.
    ''' </summary>
    Private Sub Me_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove, CellText.MouseMove

        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.deltax = Math.Abs(Me.downx - e.X)
            Me.deltay = Math.Abs(Me.downy - e.Y)

            ' A drag starts once the pointer has moved 5 pixels or more on either axis since the
            ' press. The deltas are reset afterwards.
            If Me.deltax >= 5 Or Me.deltay >= 5 Then
                DragCell()
                Me.deltax = 0
                Me.deltay = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' A second click on the active cell deselects it and shows the get-started box; a click on any
    ''' other cell moves the selection to this cell.
    ''' </summary>
    Private Sub Me_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp, CellText.MouseUp

        Me.deltax = 0
        Me.deltay = 0

        If isActivated Then
            isActivated = False
            Me.BackColor = Color.Black

            Form1.resetAllControls()
            Form1.GroupBoxTextSize.BringToFront()
            Form1.GroupBoxGetStarted.Visible = True
        Else
            ' Clears every cell first, so exactly one cell is highlighted after the click.
            For Each cell As PA900ScreenCell In Form1.Cells
                cell.isActivated = False
                cell.BackColor = Color.Black
            Next

            Form1.resetAllControls()

            isActivated = True

            Me.BackColor = Color.FromKnownColor(KnownColor.MenuHighlight)
            Form1.GroupBoxTextSize.BringToFront()
            ' Loads this cell's content into Form1's editing controls after the reset above.
            Form1.setAllControls(Me)
            Form1.GroupBoxGetStarted.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' Starts a drag of this cell's content; for an empty cell it only deselects all cells and
    ''' resets the controls.
    ''' </summary>
    Public Sub DragCell()

        For Each cell As PA900ScreenCell In Form1.Cells

            cell.isActivated = False
            cell.BackColor = Color.Black

        Next

        Form1.resetAllControls()

        ' Saved so the instruction label can be restored after the modal drag ends.
        Dim text As String = Form1.LabelGetStartedText.Text

        If ContainedObject.isInitialized Then

            Form1.LabelGetStartedText.Text = "Drag the cell" & vbLf & "to an available" & vbLf & "location"
            Form1.GroupBoxGetStarted.Visible = True

            ' Copies eight content fields of each cell into new cells, so later edits to
            ' Form1.Cells do not change the snapshot.
            For i As Integer = 0 To 56 'Saves undo information.

                Form1.UndoCells(i) = New PA900ScreenCell()

                Form1.UndoCells(i).ContainedObject.Color = Form1.Cells(i).ContainedObject.Color
                Form1.UndoCells(i).ContainedObject.DataType = Form1.Cells(i).ContainedObject.DataType
                Form1.UndoCells(i).ContainedObject.isInitialized = Form1.Cells(i).ContainedObject.isInitialized
                Form1.UndoCells(i).ContainedObject.ObjectSize = Form1.Cells(i).ContainedObject.ObjectSize
                Form1.UndoCells(i).ContainedObject.Text = Form1.Cells(i).ContainedObject.Text
                Form1.UndoCells(i).ContainedObject.TextJustification = Form1.Cells(i).ContainedObject.TextJustification
                Form1.UndoCells(i).ContainedObject.ReadData = Form1.Cells(i).ContainedObject.ReadData
                Form1.UndoCells(i).ContainedObject.ShowUnits = Form1.Cells(i).ContainedObject.ShowUnits
            Next

            ' Array.Clone is shallow, but the next drag assigns new cells into UndoCells, so each
            ' snapshot in UndoList keeps its own objects; the newest is at index 0, and a new
            ' action discards redo history.
            Form1.UndoList.Insert(0, Form1.UndoCells.Clone)
            Form1.RedoList.Clear()
            Form1.ButtonRedo.Enabled = False

            ' The copy is taken before the source is emptied, so the drag data survives;
            ' isInitialized is forced True for the receiving cell.
            HolderObject.Color = ContainedObject.Color
            HolderObject.DataType = ContainedObject.DataType
            HolderObject.isInitialized = True
            HolderObject.ObjectSize = ContainedObject.ObjectSize
            HolderObject.Text = ContainedObject.Text
            HolderObject.TextJustification = ContainedObject.TextJustification
            HolderObject.ReadData = ContainedObject.ReadData
            HolderObject.ShowUnits = ContainedObject.ShowUnits

            ' Non-holder sources are emptied now (a move), and CheckObject resizes and relabels
            ' them for the empty object.
            If CellType <> CellTypes.HolderCell Then
                Form1.ButtonUndo.Enabled = True
                ContainedObject = New DataTypeObject
                CheckObject()
            End If

            ' Marks drop targets in goldenrod, judged against the grid after the source has been
            ' emptied, so the source position can receive the content again.
            For i As Integer = 0 To 56

                ' Header cells are always offered as targets.
                If Form1.Cells(i).CellType = CellTypes.HeaderCell Then
                    Form1.Cells(i).BackColor = Color.Goldenrod
                End If

                ' Content with ObjectSize 0 or less may go to any cell. Larger content needs a
                ' non-right cell whose following cell is empty.
                If HolderObject.ObjectSize > 0 Then

                    If Form1.Cells(i).CellType <> CellTypes.RightCell Then
                        If Not Form1.Cells(i + 1).ContainedObject.isInitialized Then
                            ' Beyond index 4, cells i-3 and i-4 must hold content of size 1 or
                            ' less. Example: size 1 at i=10 needs Cells(11) empty and Cells(7) and
                            ' Cells(6) at size 1 or less.
                            If i > 4 Then
                                If Form1.Cells(i - 3).ContainedObject.ObjectSize <= 1 And Form1.Cells(i - 4).ContainedObject.ObjectSize <= 1 Then
                                    ' Size above 1 also needs a non-bottom cell, with cells i+4
                                    ' and i+5 empty and cells i+3 and i+4 at size 0 or less.
                                    If HolderObject.ObjectSize > 1 Then
                                        If Form1.Cells(i).CellType <> CellTypes.BottomCell Then
                                            If Not Form1.Cells(i + 4).ContainedObject.isInitialized And Not Form1.Cells(i + 5).ContainedObject.isInitialized And Form1.Cells(i + 3).ContainedObject.ObjectSize <= 0 And Form1.Cells(i + 4).ContainedObject.ObjectSize <= 0 Then
                                                Form1.Cells(i).BackColor = Color.Goldenrod
                                            End If
                                        End If
                                    Else
                                        Form1.Cells(i).BackColor = Color.Goldenrod
                                    End If
                                End If
                            Else
                                If HolderObject.ObjectSize > 1 Then
                                    If Form1.Cells(i).CellType <> CellTypes.BottomCell Then
                                        If Not Form1.Cells(i + 4).ContainedObject.isInitialized And Not Form1.Cells(i + 5).ContainedObject.isInitialized And Form1.Cells(i + 3).ContainedObject.ObjectSize <= 0 And Form1.Cells(i + 4).ContainedObject.ObjectSize <= 0 Then
                                            Form1.Cells(i).BackColor = Color.Goldenrod
                                        End If
                                    End If
                                Else
                                    Form1.Cells(i).BackColor = Color.Goldenrod
                                End If
                            End If
                        End If
                    End If
                Else
                    Form1.Cells(i).BackColor = Color.Goldenrod
                End If

            Next

            dragsource = DoDragDrop(HolderObject, DragDropEffects.Move Or DragDropEffects.Copy) 'hold the data in the source object that we're dragging while the mouse button is still down'

            ' With no accepting target, OK leaves the source emptied, so the content is gone;
            ' Cancel restores the snapshot through the Undo button and clears redo so the restored
            ' step cannot be redone.
            If dragsource = System.Windows.Forms.DragDropEffects.None Then
                If MessageBox.Show("Are you sure you want to delete the cell?", "Delete Cell", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
                Else
                    Form1.ButtonUndo.PerformClick()
                    Form1.RedoList.Clear()
                    Form1.ButtonRedo.Enabled = False
                End If
            End If

            ' Returns the goldenrod markings to black, except on the drop target, which DragDrop
            ' marked active.
            For i As Integer = 0 To 56
                If Not Form1.Cells(i).isActivated Then
                    Form1.Cells(i).BackColor = Color.Black
                End If

            Next

            Form1.LabelGetStartedText.Text = text

        End If

    End Sub

    ''' <summary>
    ''' Accepts only DataTypeObject data and only on cells DragCell painted goldenrod. As a preview
    ''' it grows the cell to the incoming size; DragLeave reverses this.
    ''' </summary>
    Private Sub Me_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragEnter

        ' Saved before the highlight below replaces it.
        PrevColor = Me.BackColor

        If (e.Data.GetDataPresent("PA900_Screen_Editor.DataTypeObject")) Then
            Select Case Me.BackColor
                Case Color.Goldenrod
                    e.Effect = DragDropEffects.Copy

                    Me.BackColor = Color.FromKnownColor(KnownColor.MenuHighlight)

                    ' The medium-small preview applies only when this cell's own content is size 1
                    ' or less.
                    If e.Data.GetData("PA900_Screen_Editor.DataTypeObject").ObjectSize = (DataTypeObject.Size.MedSml) And Not CellType = CellTypes.HeaderCell And ContainedObject.ObjectSize <= 1 Then
                        Me.Width = 300
                        Me.Height = 25
                        Me.BringToFront()
                    End If

                    If e.Data.GetData("PA900_Screen_Editor.DataTypeObject").ObjectSize = (DataTypeObject.Size.MedLg) And Not CellType = CellTypes.HeaderCell Then
                        Me.Width = 300
                        Me.Height = 50
                        Me.BringToFront()
                    End If

                    If e.Data.GetData("PA900_Screen_Editor.DataTypeObject").ObjectSize = (DataTypeObject.Size.Lg) And Not CellType = CellTypes.HeaderCell Then
                        Me.Width = 300
                        Me.Height = 50
                        Me.BringToFront()
                    End If

                Case Else
                    e.Effect = DragDropEffects.None
            End Select

        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Places the dropped content here. The fields are copied into the existing ContainedObject,
    ''' not assigned, so the cell keeps its own instance.
    ''' </summary>
    Private Sub Me_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles MyBase.DragDrop

        HolderObject = New DataTypeObject

        If ContainedObject.isInitialized Then
            ' Cancelling an overwrite uses the undo snapshot from DragCell to put the source
            ' content back and empty the redo list.
            If MessageBox.Show("Do you want to replace the contents of the destinations cell?", "Overwrite Destination Cell", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
                HolderObject = e.Data.GetData("PA900_Screen_Editor.DataTypeObject", True)
                ContainedObject.Color = HolderObject.Color
                ContainedObject.DataType = HolderObject.DataType
                ContainedObject.Text = HolderObject.Text
                ContainedObject.ObjectSize = HolderObject.ObjectSize
                ContainedObject.ReadData = HolderObject.ReadData
                ContainedObject.ShowUnits = HolderObject.ShowUnits
                ContainedObject.TextJustification = HolderObject.TextJustification
                ContainedObject.isInitialized = True

                ' Black is set before CheckObject, then the cell is selected and highlighted like
                ' a click.
                Me.BackColor = Color.Black
                CheckObject()

                isActivated = True
                Me.BackColor = Color.FromKnownColor(KnownColor.MenuHighlight)

                Form1.resetAllControls()

                Form1.GroupBoxTextSize.BringToFront()
                Form1.setAllControls(Me)
                Form1.GroupBoxGetStarted.Visible = False

            Else
                Form1.ButtonUndo.PerformClick()
                Form1.RedoList.Clear()
                Form1.ButtonRedo.Enabled = False

            End If

        Else
            ' An empty target takes the content with no prompt.
            HolderObject = e.Data.GetData("PA900_Screen_Editor.DataTypeObject", True)
            ContainedObject.Color = HolderObject.Color
            ContainedObject.DataType = HolderObject.DataType
            ContainedObject.Text = HolderObject.Text
            ContainedObject.ObjectSize = HolderObject.ObjectSize
            ContainedObject.ReadData = HolderObject.ReadData
            ContainedObject.ShowUnits = HolderObject.ShowUnits
            ContainedObject.TextJustification = HolderObject.TextJustification
            ContainedObject.isInitialized = True

            Me.BackColor = Color.Black
            CheckObject()

            isActivated = True
            Me.BackColor = Color.FromKnownColor(KnownColor.MenuHighlight)
            Form1.resetAllControls()

            Form1.GroupBoxTextSize.BringToFront()
            Form1.setAllControls(Me)
            Form1.GroupBoxGetStarted.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' Sizes the panel from its content: Lg and MedLg give 300 by 50, MedSml 300 by 25, Sml 150 by
    ''' 25. Header cells keep their size but get their label rebuilt; any other size leaves size and
    ''' label unchanged.
    ''' </summary>
    Public Sub CheckObject()

        If CellType <> CellTypes.HeaderCell Then
            Select Case ContainedObject.ObjectSize
                Case (DataTypeObject.Size.Lg)
                    Me.Width = 300
                    Me.Height = 50
                    Me.BringToFront()
                    AddCellText()
                Case (DataTypeObject.Size.MedLg)
                    Me.Width = 300
                    Me.Height = 50
                    Me.BringToFront()
                    AddCellText()
                Case (DataTypeObject.Size.MedSml)
                    Me.Width = 300
                    Me.Height = 25
                    Me.BringToFront()
                    AddCellText()
                Case (DataTypeObject.Size.Sml)
                    Me.Width = 150
                    Me.Height = 25
                    Me.BringToFront()
                    AddCellText()
            End Select
        Else
            AddCellText()

        End If
    End Sub

    ''' <summary>
    ''' Undoes the DragEnter preview by reapplying the size the cell's own content needs, then
    ''' restores the saved color so a goldenrod target stays marked.
    ''' </summary>
    Private Sub Me_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DragLeave

        If CellType <> CellTypes.HolderCell Then
            CheckObject()
        End If

        Me.BackColor = PrevColor

    End Sub

    ''' <summary>
    ''' Rebuilds the label: removes the old one, maps text for display, sets font and position, then
    ''' refreshes the tooltips.
    ''' </summary>
    Private Sub AddCellText()

        If Me.Controls.Contains(CellText) Then
            Me.Controls.Remove(CellText)

        End If

        ' Replaces eight ASCII characters in the stored text with display symbols;
        ' ContainedObject.Text itself is unchanged.
        Dim ValueText As String = ContainedObject.Text.Replace("!", "Ω")

        ValueText = ValueText.Replace("\", "ø")
        ValueText = ValueText.Replace("$", "μ")
        ValueText = ValueText.Replace("^", "Σ")
        ValueText = ValueText.Replace("[", "▲")
        ValueText = ValueText.Replace("`", "▼")
        ValueText = ValueText.Replace("]", "°")
        ValueText = ValueText.Replace("'", "·")

        CellText = New PA900CellTextLabel()
        Me.Controls.Add(CellText)

        Select Case ContainedObject.DataType
            Case DataTypeObject.DataTypes.Data
                If Not String.IsNullOrEmpty(ValueText) Then

                    ' Data cells show at most six characters of text before the reading. Example:
                    ' "Pressure" becomes "Pressu " followed by ReadData; "Hz" becomes "Hz "
                    ' followed by ReadData.
                    If ValueText.Length < 6 Then
                        CellText.Text = ValueText & " " & ContainedObject.ReadData
                    Else
                        CellText.Text = ValueText.Substring(0, 6) & " " & ContainedObject.ReadData
                    End If
                Else
                    CellText.Text = ContainedObject.ReadData
                End If

            Case DataTypeObject.DataTypes.Text
                CellText.Text = ValueText
            Case Else
                CellText.Text = ""
        End Select

        CellText.ForeColor = ContainedObject.Color

        ' Point sizes 16, 22, 28 and 36 follow the four content sizes; any other size keeps the
        ' label's default font.
        Select Case ContainedObject.ObjectSize
            Case (DataTypeObject.Size.Sml)
                CellText.Font = New Font("Sylfaen", 16, FontStyle.Regular)
            Case (DataTypeObject.Size.MedSml)
                CellText.Font = New Font("Sylfaen", 22, FontStyle.Regular)
            Case (DataTypeObject.Size.MedLg)
                CellText.Font = New Font("Sylfaen", 28, FontStyle.Regular)
            Case (DataTypeObject.Size.Lg)
                CellText.Font = New Font("Sylfaen", 36, FontStyle.Regular)
        End Select

        ' The ranges 15–17, 21–23, 27–29 and 35–37 each bracket one of those font sizes. Within a
        ' justification every branch computes the same offset.
        Select Case ContainedObject.TextJustification
            Case (DataTypeObject.Justification.Left)
                Dim fontSize = CellText.Font.Size
                Select Case fontSize
                    Case 15 To 17
                        ' Vertical offset centers the font height in the panel and lifts it one
                        ' pixel. Example: a panel height of 25 and a font height of 29 give
                        ' (25-29)/2-1 = -3.
                        CenterPoint.Offset(0, (Me.Height - CellText.Font.Height) / 2 - 1)
                    Case 21 To 23
                        CenterPoint.Offset(0, (Me.Height - CellText.Font.Height) / 2 - 1)
                    Case 27 To 29
                        CenterPoint.Offset(0, (Me.Height - CellText.Font.Height) / 2 - 1)
                    Case 35 To 37
                        CenterPoint.Offset(0, (Me.Height - CellText.Font.Height) / 2 - 1)
                End Select

            Case (DataTypeObject.Justification.Center)
                Dim fontSize = CellText.Font.Size
                Select Case fontSize
                    Case 15 To 17
                        ' Horizontal centering uses the label's width before it is resized to the
                        ' panel below.
                        CenterPoint.Offset(Me.Width / 2 - CellText.Width / 2, (Me.Height - CellText.Font.Height) / 2 - 1)
                    Case 21 To 23
                        CenterPoint.Offset(Me.Width / 2 - CellText.Width / 2, (Me.Height - CellText.Font.Height) / 2 - 1)
                    Case 27 To 29
                        CenterPoint.Offset(Me.Width / 2 - CellText.Width / 2, (Me.Height - CellText.Font.Height) / 2 - 1)
                    Case 35 To 37
                        CenterPoint.Offset(Me.Width / 2 - CellText.Width / 2, (Me.Height - CellText.Font.Height) / 2 - 1)
                End Select

            Case (DataTypeObject.Justification.Right)
                Dim fontSize = CellText.Font.Size
                Select Case fontSize
                    Case 15 To 17
                        ' Right alignment places the label's left edge at the panel width minus
                        ' the label's width before resizing.
                        CenterPoint.Offset(Me.Width - CellText.Width, (Me.Height - CellText.Font.Height) / 2 - 1)
                    Case 21 To 23
                        CenterPoint.Offset(Me.Width - CellText.Width, (Me.Height - CellText.Font.Height) / 2 - 1)
                    Case 27 To 29
                        CenterPoint.Offset(Me.Width - CellText.Width, (Me.Height - CellText.Font.Height) / 2 - 1)
                    Case 35 To 37
                        CenterPoint.Offset(Me.Width - CellText.Width, (Me.Height - CellText.Font.Height) / 2 - 1)
                End Select
        End Select

        ' Offset adds to the field, so it is cleared after use to stop positions building up
        ' across calls.
        CellText.Location = CenterPoint
        CenterPoint = Point.Empty
        CellText.Size = Me.Size

        ' Tooltip suffix applies only to Data cells; ShowUnits equal to 1 means units are shown.
        Dim units As String = ""

        If ContainedObject.ShowUnits = 1 And ContainedObject.DataType = DataTypeObject.DataTypes.Data Then
            units = " Show Units"

        ElseIf ContainedObject.DataType = DataTypeObject.DataTypes.Data Then
            units = " Do Not Show Units"

        End If

        ' Set on both controls because the label covers the panel and would otherwise hide the
        ' panel's tooltip.
        Form1.ToolTip1.SetToolTip(Me, CellText.Text & units)
        Form1.ToolTip1.SetToolTip(CellText, CellText.Text & units)

    End Sub

End Class
