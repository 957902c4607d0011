' Pastes the stored cut/copy cell into every selected cell of the screen grid, keeps an undo
' snapshot of the whole grid, and opens or closes the link used to export the layout. The paste
' handler walks Cells in index order. For each activated cell it uses the stored object's size to
' decide which neighbouring cells the paste covers, asks before overwriting anything, and empties
' the neighbours it displaces. It then copies the stored fields into the cell and reloads the
' editing controls through resetAllControls and setAllControls. SaveToUndo copies every cell into
' UndoCells, pushes a clone onto the front of UndoList and empties RedoList. The export handler
' calls disconnect, opens the serial, TCP, GPIB or USB link chosen by ConnectionType, records it
' in overall_status and calls send_export_command; disconnect later reads overall_status to know
' which link to close.
Imports System.IO.Ports

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Communications Variables

    Private Sub ButtonCellOptionsPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCellOptionsPaste.Click
        ' Paste the last cut/copy cells to all selected locations.
        ' Any object in destination cell that is in the way of another object will be deleted in order to make room.
        ' Ask for Confirmation if objects will be overwritten.

        For i = 0 To NumOfCells - 1
            ' Raised for each cell, since setAllControls lowers it, so that resetAllControls
            ' emptying the text box leaves the pasted cell's text alone.
            UpdateInProgress = True
            ' Only activated cells receive the paste. Each one is handled on its own, so with
            ' several selected cells the user may be asked to confirm once per cell, and
            ' cancelling skips only that cell while the loop carries on.
            If Cells(i).isActivated = True Then

                ' The stored object's size decides which cells the paste covers. Size 0 uses only
                ' cell i. Size 1 also takes cell i + 1, which is why those branches empty it. The
                ' neighbour checks in each branch follow from these offsets.
                Select Case CutCopyCell.ContainedObject.ObjectSize
                    Case DataTypeObject.Size.Sml 'Size 0
                        ' A one-cell object needs only cell i, so only that cell's own content
                        ' triggers the prompt, and no neighbour is cleared in this case.
                        If Cells(i).ContainedObject.isInitialized = True Then
                            If MessageBox.Show("Are you sure you want to replace the contents of the destinations cell(s)?", "Overwrite Cell", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
                                ' The snapshot is taken after the user confirms and before any
                                ' field changes, so one undo step returns the grid to how it was
                                ' just before this cell was pasted.
                                SaveToUndo()
                                ' The stored fields are copied one by one into the cell's existing
                                ' object instead of assigning CutCopyCell.ContainedObject itself,
                                ' so the cell keeps its own object and is not made to share the
                                ' stored one with other pasted cells.
                                Cells(i).ContainedObject.Color = CutCopyCell.ContainedObject.Color
                                Cells(i).ContainedObject.DataType = CutCopyCell.ContainedObject.DataType
                                Cells(i).ContainedObject.isInitialized = CutCopyCell.ContainedObject.isInitialized
                                Cells(i).ContainedObject.ObjectSize = CutCopyCell.ContainedObject.ObjectSize
                                Cells(i).ContainedObject.Text = CutCopyCell.ContainedObject.Text
                                Cells(i).ContainedObject.TextJustification = CutCopyCell.ContainedObject.TextJustification
                                Cells(i).ContainedObject.ReadData = CutCopyCell.ContainedObject.ReadData
                                Cells(i).ContainedObject.ShowUnits = CutCopyCell.ContainedObject.ShowUnits
                                ' CheckObject runs only after all eight fields are in place. Every
                                ' branch below keeps this order: replace or copy first, then
                                ' CheckObject.
                                Cells(i).CheckObject()
                                Cells(i).isActivated = True
                                ' The pasted cell stays activated and gets the highlight colour,
                                ' so it remains part of the selection after the paste.
                                Cells(i).BackColor = Drawing.Color.FromKnownColor(KnownColor.MenuHighlight)
                                ' Clearing the editing controls and then loading them from this
                                ' cell leaves the panel showing the pasted cell. With several
                                ' targets, the panel ends up showing the last cell pasted in index
                                ' order.
                                resetAllControls()
                                GroupBoxTextSize.BringToFront()
                                setAllControls(Cells(i))
                                GroupBoxGetStarted.Visible = False
                            End If
                        Else 'Cell is empty
                            ' An empty destination is overwritten without a prompt, but it still
                            ' pushes its own undo snapshot first.
                            SaveToUndo()
                            Cells(i).ContainedObject.Color = CutCopyCell.ContainedObject.Color
                            Cells(i).ContainedObject.DataType = CutCopyCell.ContainedObject.DataType
                            Cells(i).ContainedObject.isInitialized = CutCopyCell.ContainedObject.isInitialized
                            Cells(i).ContainedObject.ObjectSize = CutCopyCell.ContainedObject.ObjectSize
                            Cells(i).ContainedObject.Text = CutCopyCell.ContainedObject.Text
                            Cells(i).ContainedObject.TextJustification = CutCopyCell.ContainedObject.TextJustification
                            Cells(i).ContainedObject.ReadData = CutCopyCell.ContainedObject.ReadData
                            Cells(i).ContainedObject.ShowUnits = CutCopyCell.ContainedObject.ShowUnits
                            Cells(i).CheckObject()
                            Cells(i).isActivated = True
                            Cells(i).BackColor = Drawing.Color.FromKnownColor(KnownColor.MenuHighlight)
                            resetAllControls()
                            GroupBoxTextSize.BringToFront()
                            setAllControls(Cells(i))
                            GroupBoxGetStarted.Visible = False
                        End If
                    ' A size-1 object also occupies cell i + 1, so a selected RightCell is skipped
                    ' without any message.
                    Case DataTypeObject.Size.MedSml 'Size 1
                        If Cells(i).CellType <> PA900ScreenCell.CellTypes.RightCell Then
                            ' This branch handles a non-header cell where i or i + 1 already holds
                            ' something. The else branch covers an empty pair as well as every
                            ' header cell, and tests them differently.
                            If (Cells(i).ContainedObject.isInitialized = True Or Cells(i + 1).ContainedObject.isInitialized = True) And Cells(i).CellType <> PA900ScreenCell.CellTypes.HeaderCell Then
                                ' The i - 3 neighbour is examined only when i is above 4, which
                                ' keeps that index non-negative; for lower i the check is skipped.
                                If i > 4 Then
                                    ' A size-2 object anchored at i - 3 covers i - 3, i - 2, (i -
                                    ' 3) + 4 = i + 1 and (i - 3) + 5 = i + 2, so it overlaps the i
                                    ' + 1 half of this paste. Example: pasting at i = 9 with a
                                    ' large object anchored at 6, which covers cell 10, empties
                                    ' both cell 10 and cell 6.
                                    If Cells(i - 3).ContainedObject.ObjectSize > 1 Then
                                        If MessageBox.Show("Are you sure you want to replace the contents of the destinations cell(s)?", "Overwrite Cell", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
                                            SaveToUndo()
                                            ' Cell i + 1 gets a fresh empty object because it
                                            ' becomes the covered half of the pasted object. Cell
                                            ' i itself is overwritten field by field further down.
                                            Cells(i + 1).ContainedObject = New DataTypeObject
                                            Cells(i + 1).CheckObject()
                                            ' The overlapping large object is removed through its
                                            ' anchor cell at i - 3, which makes room for the i + 1
                                            ' half of the paste.
                                            Cells(i - 3).ContainedObject = New DataTypeObject
                                            Cells(i - 3).CheckObject()
                                            Cells(i).ContainedObject.Color = CutCopyCell.ContainedObject.Color
                                            Cells(i).ContainedObject.DataType = CutCopyCell.ContainedObject.DataType
                                            Cells(i).ContainedObject.isInitialized = CutCopyCell.ContainedObject.isInitialized
                                            Cells(i).ContainedObject.ObjectSize = CutCopyCell.ContainedObject.ObjectSize
                                            Cells(i).ContainedObject.Text = CutCopyCell.ContainedObject.Text
                                            Cells(i).ContainedObject.TextJustification = CutCopyCell.ContainedObject.TextJustification
                                            Cells(i).ContainedObject.ReadData = CutCopyCell.ContainedObject.ReadData
                                            Cells(i).ContainedObject.ShowUnits = CutCopyCell.ContainedObject.ShowUnits
                                            Cells(i).CheckObject()
                                            Cells(i).isActivated = True
                                            Cells(i).BackColor = Drawing.Color.FromKnownColor(KnownColor.MenuHighlight)
                                            resetAllControls()
                                            GroupBoxTextSize.BringToFront()
                                            setAllControls(Cells(i))
                                            GroupBoxGetStarted.Visible = False
                                        End If
                                    Else
                                        ' Nothing large is anchored at i - 3 here, so only cell i
                                        ' + 1 has to be emptied.
                                        If MessageBox.Show("Are you sure you want to replace the contents of the destinations cell(s)?", "Overwrite Cell", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
                                            SaveToUndo()
                                            Cells(i + 1).ContainedObject = New DataTypeObject
                                            Cells(i + 1).CheckObject()
                                            Cells(i).ContainedObject.Color = CutCopyCell.ContainedObject.Color
                                            Cells(i).ContainedObject.DataType = CutCopyCell.ContainedObject.DataType
                                            Cells(i).ContainedObject.isInitialized = CutCopyCell.ContainedObject.isInitialized
                                            Cells(i).ContainedObject.ObjectSize = CutCopyCell.ContainedObject.ObjectSize
                                            Cells(i).ContainedObject.Text = CutCopyCell.ContainedObject.Text
                                            Cells(i).ContainedObject.TextJustification = CutCopyCell.ContainedObject.TextJustification
                                            Cells(i).ContainedObject.ReadData = CutCopyCell.ContainedObject.ReadData
                                            Cells(i).ContainedObject.ShowUnits = CutCopyCell.ContainedObject.ShowUnits
                                            Cells(i).CheckObject()
                                            Cells(i).isActivated = True
                                            Cells(i).BackColor = Drawing.Color.FromKnownColor(KnownColor.MenuHighlight)
                                            resetAllControls()
                                            GroupBoxTextSize.BringToFront()
                                            setAllControls(Cells(i))
                                            GroupBoxGetStarted.Visible = False
                                        End If
                                    End If
                                Else
                                    ' For i of 4 or less the i - 3 neighbour is never looked at,
                                    ' and a confirmed paste empties only cell i + 1.
                                    If MessageBox.Show("Are you sure you want to replace the contents of the destinations cell(s)?", "Overwrite Cell", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
                                        SaveToUndo()
                                        Cells(i + 1).ContainedObject = New DataTypeObject
                                        Cells(i + 1).CheckObject()
                                        Cells(i).ContainedObject.Color = CutCopyCell.ContainedObject.Color
                                        Cells(i).ContainedObject.DataType = CutCopyCell.ContainedObject.DataType
                                        Cells(i).ContainedObject.isInitialized = CutCopyCell.ContainedObject.isInitialized
                                        Cells(i).ContainedObject.ObjectSize = CutCopyCell.ContainedObject.ObjectSize
                                        Cells(i).ContainedObject.Text = CutCopyCell.ContainedObject.Text
                                        Cells(i).ContainedObject.TextJustification = CutCopyCell.ContainedObject.TextJustification
                                        Cells(i).ContainedObject.ReadData = CutCopyCell.ContainedObject.ReadData
                                        Cells(i).ContainedObject.ShowUnits = CutCopyCell.ContainedObject.ShowUnits
                                        Cells(i).CheckObject()
                                        Cells(i).isActivated = True
                                        Cells(i).BackColor = Drawing.Color.FromKnownColor(KnownColor.MenuHighlight)
                                        resetAllControls()
                                        GroupBoxTextSize.BringToFront()
                                        setAllControls(Cells(i))
                                        GroupBoxGetStarted.Visible = False
                                    End If
                                End If
                            Else
                                ' Reached by a header cell, or by a non-header cell whose i and i
                                ' + 1 are both uninitialized. The prompt fires if either cell
                                ' holds content or a large object at i - 3 would overlap i + 1.
                                ' For an empty non-header pair, only that i - 3 overlap can cause
                                ' the prompt.
                                If i > 4 Then
                                    If Cells(i).ContainedObject.isInitialized = True Or Cells(i + 1).ContainedObject.isInitialized = True Or Cells(i - 3).ContainedObject.ObjectSize > 1 Then
                                        If MessageBox.Show("Are you sure you want to replace the contents of the destinations cell(s)?", "Overwrite Cell", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
                                            SaveToUndo()
                                            Cells(i + 1).ContainedObject = New DataTypeObject
                                            Cells(i + 1).CheckObject()
                                            Cells(i - 3).ContainedObject = New DataTypeObject
                                            Cells(i - 3).CheckObject()
                                            Cells(i).ContainedObject.Color = CutCopyCell.ContainedObject.Color
                                            Cells(i).ContainedObject.DataType = CutCopyCell.ContainedObject.DataType
                                            Cells(i).ContainedObject.isInitialized = CutCopyCell.ContainedObject.isInitialized
                                            Cells(i).ContainedObject.ObjectSize = CutCopyCell.ContainedObject.ObjectSize
                                            Cells(i).ContainedObject.Text = CutCopyCell.ContainedObject.Text
                                            Cells(i).ContainedObject.TextJustification = CutCopyCell.ContainedObject.TextJustification
                                            Cells(i).ContainedObject.ReadData = CutCopyCell.ContainedObject.ReadData
                                            Cells(i).ContainedObject.ShowUnits = CutCopyCell.ContainedObject.ShowUnits
                                            Cells(i).CheckObject()
                                            Cells(i).isActivated = True
                                            Cells(i).BackColor = Drawing.Color.FromKnownColor(KnownColor.MenuHighlight)
                                            resetAllControls()
                                            GroupBoxTextSize.BringToFront()
                                            setAllControls(Cells(i))
                                            GroupBoxGetStarted.Visible = False
                                        End If
                                    Else
                                        ' Neither i nor i + 1 holds content and nothing overlaps
                                        ' from i - 3, so the paste goes ahead with no prompt and i
                                        ' + 1 is left as it is.
                                        SaveToUndo()
                                        Cells(i).ContainedObject.Color = CutCopyCell.ContainedObject.Color
                                        Cells(i).ContainedObject.DataType = CutCopyCell.ContainedObject.DataType
                                        Cells(i).ContainedObject.isInitialized = CutCopyCell.ContainedObject.isInitialized
                                        Cells(i).ContainedObject.ObjectSize = CutCopyCell.ContainedObject.ObjectSize
                                        Cells(i).ContainedObject.Text = CutCopyCell.ContainedObject.Text
                                        Cells(i).ContainedObject.TextJustification = CutCopyCell.ContainedObject.TextJustification
                                        Cells(i).ContainedObject.ReadData = CutCopyCell.ContainedObject.ReadData
                                        Cells(i).ContainedObject.ShowUnits = CutCopyCell.ContainedObject.ShowUnits
                                        Cells(i).CheckObject()
                                        Cells(i).isActivated = True
                                        Cells(i).BackColor = Drawing.Color.FromKnownColor(KnownColor.MenuHighlight)
                                        resetAllControls()
                                        GroupBoxTextSize.BringToFront()
                                        setAllControls(Cells(i))
                                        GroupBoxGetStarted.Visible = False
                                    End If
                                Else
                                    ' For i of 4 or less only cell i's own content decides whether
                                    ' the user is asked.
                                    If Cells(i).ContainedObject.isInitialized = True Then
                                        If MessageBox.Show("Are you sure you want to replace the contents of the destinations cell(s)?", "Overwrite Cell", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
                                            SaveToUndo()
                                            Cells(i).ContainedObject.Color = CutCopyCell.ContainedObject.Color
                                            Cells(i).ContainedObject.DataType = CutCopyCell.ContainedObject.DataType
                                            Cells(i).ContainedObject.isInitialized = CutCopyCell.ContainedObject.isInitialized
                                            Cells(i).ContainedObject.ObjectSize = CutCopyCell.ContainedObject.ObjectSize
                                            Cells(i).ContainedObject.Text = CutCopyCell.ContainedObject.Text
                                            Cells(i).ContainedObject.TextJustification = CutCopyCell.ContainedObject.TextJustification
                                            Cells(i).ContainedObject.ReadData = CutCopyCell.ContainedObject.ReadData
                                            Cells(i).ContainedObject.ShowUnits = CutCopyCell.ContainedObject.ShowUnits
                                            Cells(i).CheckObject()
                                            Cells(i).isActivated = True
                                            Cells(i).BackColor = Drawing.Color.FromKnownColor(KnownColor.MenuHighlight)
                                            resetAllControls()
                                            GroupBoxTextSize.BringToFront()
                                            setAllControls(Cells(i))
                                            GroupBoxGetStarted.Visible = False
                                        End If
                                    Else
                                        SaveToUndo()
                                        Cells(i).ContainedObject.Color = CutCopyCell.ContainedObject.Color
                                        Cells(i).ContainedObject.DataType = CutCopyCell.ContainedObject.DataType
                                        Cells(i).ContainedObject.isInitialized = CutCopyCell.ContainedObject.isInitialized
                                        Cells(i).ContainedObject.ObjectSize = CutCopyCell.ContainedObject.ObjectSize
                                        Cells(i).ContainedObject.Text = CutCopyCell.ContainedObject.Text
                                        Cells(i).ContainedObject.TextJustification = CutCopyCell.ContainedObject.TextJustification
                                        Cells(i).ContainedObject.ReadData = CutCopyCell.ContainedObject.ReadData
                                        Cells(i).ContainedObject.ShowUnits = CutCopyCell.ContainedObject.ShowUnits
                                        Cells(i).CheckObject()
                                        Cells(i).isActivated = True
                                        Cells(i).BackColor = Drawing.Color.FromKnownColor(KnownColor.MenuHighlight)
                                        resetAllControls()
                                        GroupBoxTextSize.BringToFront()
                                        setAllControls(Cells(i))
                                        GroupBoxGetStarted.Visible = False
                                    End If
                                End If
                            End If
                        End If
                    ' Any size other than Sml or MedSml is handled as size 2, which covers i, i
                    ' + 1, i + 4 and i + 5.
                    Case Else 'Size 2
                        ' A size-2 object needs cells i + 1, i + 4 and i + 5 as well, so it is
                        ' placed only on a cell that is not a RightCell, BottomCell or HeaderCell.
                        ' A HeaderCell takes it on its own in the ElseIf below. A selected
                        ' RightCell or BottomCell is skipped silently.
                        If (Cells(i).CellType <> PA900ScreenCell.CellTypes.RightCell And Cells(i).CellType <> PA900ScreenCell.CellTypes.BottomCell) And Cells(i).CellType <> PA900ScreenCell.CellTypes.HeaderCell Then
                            ' As in the size-1 case, the i - 3 neighbour is examined only when i
                            ' is above 4, so the index never goes negative.
                            If i > 4 Then
                                ' Besides the four covered cells, two neighbours can reach into
                                ' the area. An object of size 1 or more at i + 3 covers i + 3 and
                                ' i + 4, and a size-2 object at i - 3 covers i + 1 and i + 2.
                                ' Example: pasting at i = 10 checks cells 10, 11, 14 and 15 for
                                ' content, cell 13 for a size above 0, and cell 7 for a size above
                                ' 1.
                                If Cells(i).ContainedObject.isInitialized = True Or Cells(i + 1).ContainedObject.isInitialized = True Or Cells(i + 4).ContainedObject.isInitialized = True Or Cells(i + 5).ContainedObject.isInitialized = True Or Cells(i + 3).ContainedObject.ObjectSize > 0 Or Cells(i - 3).ContainedObject.ObjectSize > 1 Then
                                    If MessageBox.Show("Are you sure you want to replace the contents of the destinations cell(s)?", "Overwrite Cell", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
                                        SaveToUndo()
                                        ' All three covered cells are emptied every time the user
                                        ' confirms. The i + 3 and i - 3 anchors are replaced only
                                        ' when their size shows they reach into this object's
                                        ' area.
                                        Cells(i + 1).ContainedObject = New DataTypeObject
                                        Cells(i + 1).CheckObject()
                                        Cells(i + 4).ContainedObject = New DataTypeObject
                                        Cells(i + 4).CheckObject()
                                        Cells(i + 5).ContainedObject = New DataTypeObject
                                        Cells(i + 5).CheckObject()
                                        If Cells(i + 3).ContainedObject.ObjectSize > 0 Then
                                            Cells(i + 3).ContainedObject = New DataTypeObject
                                            Cells(i + 3).CheckObject()
                                        End If
                                        If Cells(i - 3).ContainedObject.ObjectSize > 1 Then
                                            Cells(i - 3).ContainedObject = New DataTypeObject
                                            Cells(i - 3).CheckObject()
                                        End If
                                        Cells(i).ContainedObject.Color = CutCopyCell.ContainedObject.Color
                                        Cells(i).ContainedObject.DataType = CutCopyCell.ContainedObject.DataType
                                        Cells(i).ContainedObject.isInitialized = CutCopyCell.ContainedObject.isInitialized
                                        Cells(i).ContainedObject.ObjectSize = CutCopyCell.ContainedObject.ObjectSize
                                        Cells(i).ContainedObject.Text = CutCopyCell.ContainedObject.Text
                                        Cells(i).ContainedObject.TextJustification = CutCopyCell.ContainedObject.TextJustification
                                        Cells(i).ContainedObject.ReadData = CutCopyCell.ContainedObject.ReadData
                                        Cells(i).ContainedObject.ShowUnits = CutCopyCell.ContainedObject.ShowUnits
                                        Cells(i).CheckObject()
                                        Cells(i).isActivated = True
                                        Cells(i).BackColor = Drawing.Color.FromKnownColor(KnownColor.MenuHighlight)
                                        resetAllControls()
                                        GroupBoxTextSize.BringToFront()
                                        setAllControls(Cells(i))
                                        GroupBoxGetStarted.Visible = False
                                    End If
                                Else
                                    ' No covered cell holds content and no neighbour overlaps, so
                                    ' the paste happens without asking. The covered cells are not
                                    ' reset because they were just found uninitialized.
                                    SaveToUndo()
                                    Cells(i).ContainedObject.Color = CutCopyCell.ContainedObject.Color
                                    Cells(i).ContainedObject.DataType = CutCopyCell.ContainedObject.DataType
                                    Cells(i).ContainedObject.isInitialized = CutCopyCell.ContainedObject.isInitialized
                                    Cells(i).ContainedObject.ObjectSize = CutCopyCell.ContainedObject.ObjectSize
                                    Cells(i).ContainedObject.Text = CutCopyCell.ContainedObject.Text
                                    Cells(i).ContainedObject.TextJustification = CutCopyCell.ContainedObject.TextJustification
                                    Cells(i).ContainedObject.ReadData = CutCopyCell.ContainedObject.ReadData
                                    Cells(i).ContainedObject.ShowUnits = CutCopyCell.ContainedObject.ShowUnits
                                    Cells(i).CheckObject()
                                    Cells(i).isActivated = True
                                    Cells(i).BackColor = Drawing.Color.FromKnownColor(KnownColor.MenuHighlight)
                                    resetAllControls()
                                    GroupBoxTextSize.BringToFront()
                                    setAllControls(Cells(i))
                                    GroupBoxGetStarted.Visible = False
                                End If
                            Else
                                ' Same test as the branch above, minus the i - 3 neighbour, which
                                ' is not examined when i is 4 or less.
                                If Cells(i).ContainedObject.isInitialized = True Or Cells(i + 1).ContainedObject.isInitialized = True Or Cells(i + 4).ContainedObject.isInitialized = True Or Cells(i + 5).ContainedObject.isInitialized = True Or Cells(i + 3).ContainedObject.ObjectSize > 0 Then
                                    If MessageBox.Show("Are you sure you want to replace the contents of the destinations cell(s)?", "Overwrite Cell", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
                                        SaveToUndo()
                                        Cells(i + 1).ContainedObject = New DataTypeObject
                                        Cells(i + 1).CheckObject()
                                        Cells(i + 4).ContainedObject = New DataTypeObject
                                        Cells(i + 4).CheckObject()
                                        Cells(i + 5).ContainedObject = New DataTypeObject
                                        Cells(i + 5).CheckObject()
                                        ' Size 1 or more at i + 3 means that object's second cell
                                        ' is i + 4, one of the cells this paste now owns.
                                        If Cells(i + 3).ContainedObject.ObjectSize > 0 Then
                                            Cells(i + 3).ContainedObject = New DataTypeObject
                                            Cells(i + 3).CheckObject()
                                        End If
                                        Cells(i).ContainedObject.Color = CutCopyCell.ContainedObject.Color
                                        Cells(i).ContainedObject.DataType = CutCopyCell.ContainedObject.DataType
                                        Cells(i).ContainedObject.isInitialized = CutCopyCell.ContainedObject.isInitialized
                                        Cells(i).ContainedObject.ObjectSize = CutCopyCell.ContainedObject.ObjectSize
                                        Cells(i).ContainedObject.Text = CutCopyCell.ContainedObject.Text
                                        Cells(i).ContainedObject.TextJustification = CutCopyCell.ContainedObject.TextJustification
                                        Cells(i).ContainedObject.ReadData = CutCopyCell.ContainedObject.ReadData
                                        Cells(i).ContainedObject.ShowUnits = CutCopyCell.ContainedObject.ShowUnits
                                        Cells(i).CheckObject()
                                        Cells(i).isActivated = True
                                        Cells(i).BackColor = Drawing.Color.FromKnownColor(KnownColor.MenuHighlight)
                                        resetAllControls()
                                        GroupBoxTextSize.BringToFront()
                                        setAllControls(Cells(i))
                                        GroupBoxGetStarted.Visible = False
                                    End If
                                Else
                                    SaveToUndo()
                                    Cells(i).ContainedObject.Color = CutCopyCell.ContainedObject.Color
                                    Cells(i).ContainedObject.DataType = CutCopyCell.ContainedObject.DataType
                                    Cells(i).ContainedObject.isInitialized = CutCopyCell.ContainedObject.isInitialized
                                    Cells(i).ContainedObject.ObjectSize = CutCopyCell.ContainedObject.ObjectSize
                                    Cells(i).ContainedObject.Text = CutCopyCell.ContainedObject.Text
                                    Cells(i).ContainedObject.TextJustification = CutCopyCell.ContainedObject.TextJustification
                                    Cells(i).ContainedObject.ReadData = CutCopyCell.ContainedObject.ReadData
                                    Cells(i).ContainedObject.ShowUnits = CutCopyCell.ContainedObject.ShowUnits
                                    Cells(i).CheckObject()
                                    Cells(i).isActivated = True
                                    Cells(i).BackColor = Drawing.Color.FromKnownColor(KnownColor.MenuHighlight)
                                    resetAllControls()
                                    GroupBoxTextSize.BringToFront()
                                    setAllControls(Cells(i))
                                    GroupBoxGetStarted.Visible = False
                                End If
                            End If
                        ElseIf Cells(i).CellType = PA900ScreenCell.CellTypes.HeaderCell Then
                            ' A header cell takes the large object as a single cell. Only its own
                            ' content decides the prompt, and no neighbour is checked or cleared,
                            ' although the copied ObjectSize still carries the stored size.
                            If Cells(i).ContainedObject.isInitialized = True Then
                                If MessageBox.Show("Are you sure you want to replace the contents of the destinations cell(s)?", "Overwrite Cell", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
                                    SaveToUndo()
                                    Cells(i).ContainedObject.Color = CutCopyCell.ContainedObject.Color
                                    Cells(i).ContainedObject.DataType = CutCopyCell.ContainedObject.DataType
                                    Cells(i).ContainedObject.isInitialized = CutCopyCell.ContainedObject.isInitialized
                                    Cells(i).ContainedObject.ObjectSize = CutCopyCell.ContainedObject.ObjectSize
                                    Cells(i).ContainedObject.Text = CutCopyCell.ContainedObject.Text
                                    Cells(i).ContainedObject.TextJustification = CutCopyCell.ContainedObject.TextJustification
                                    Cells(i).ContainedObject.ReadData = CutCopyCell.ContainedObject.ReadData
                                    Cells(i).ContainedObject.ShowUnits = CutCopyCell.ContainedObject.ShowUnits
                                    Cells(i).CheckObject()
                                    Cells(i).isActivated = True
                                    Cells(i).BackColor = Drawing.Color.FromKnownColor(KnownColor.MenuHighlight)
                                    resetAllControls()
                                    GroupBoxTextSize.BringToFront()
                                    setAllControls(Cells(i))
                                    GroupBoxGetStarted.Visible = False
                                End If
                            Else
                                SaveToUndo()
                                Cells(i).ContainedObject.Color = CutCopyCell.ContainedObject.Color
                                Cells(i).ContainedObject.DataType = CutCopyCell.ContainedObject.DataType
                                Cells(i).ContainedObject.isInitialized = CutCopyCell.ContainedObject.isInitialized
                                Cells(i).ContainedObject.ObjectSize = CutCopyCell.ContainedObject.ObjectSize
                                Cells(i).ContainedObject.Text = CutCopyCell.ContainedObject.Text
                                Cells(i).ContainedObject.TextJustification = CutCopyCell.ContainedObject.TextJustification
                                Cells(i).ContainedObject.ReadData = CutCopyCell.ContainedObject.ReadData
                                Cells(i).ContainedObject.ShowUnits = CutCopyCell.ContainedObject.ShowUnits
                                Cells(i).CheckObject()
                                Cells(i).isActivated = True
                                Cells(i).BackColor = Drawing.Color.FromKnownColor(KnownColor.MenuHighlight)
                                resetAllControls()
                                GroupBoxTextSize.BringToFront()
                                setAllControls(Cells(i))
                                GroupBoxGetStarted.Visible = False
                            End If
                        End If
                End Select
            End If
        Next
        ' Lowered once after the loop, so the flag is never left raised after a paste. This holds
        ' even when no cell was activated or every prompt was cancelled.
        UpdateInProgress = False
    End Sub

    ''' <summary>
    ''' Cut runs the Copy handler and then the Delete handler, in that order, so whatever Copy
    ''' stores is taken before the selected cells are cleared. Swapping the two calls would copy
    ''' already-deleted cells. PerformClick raises no Click for a button that is disabled or hidden.
    ''' </summary>
    Private Sub ButtonCellOptionsCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCellOptionsCut.Click
        ButtonCellOptionsCopy.PerformClick()
        ButtonCellOptionsDelete.PerformClick()
    End Sub

    ''' <summary>
    ''' Snapshots every cell of the grid, not just the ones about to change, using the same eight
    ''' object fields that paste transfers, so one stored entry is enough to restore the whole
    ''' layout. It is called once per changed cell, after any confirmation and before the change.
    ''' </summary>
    Private Sub SaveToUndo()
        For i = 0 To NumOfCells - 1
            ' Each slot gets a new cell instead of having the old one edited. This keeps cells
            ' already held by an earlier snapshot in UndoList from being altered by this one.
            UndoCells(i) = New PA900ScreenCell
            UndoCells(i).ContainedObject.Color = Cells(i).ContainedObject.Color
            UndoCells(i).ContainedObject.DataType = Cells(i).ContainedObject.DataType
            UndoCells(i).ContainedObject.isInitialized = Cells(i).ContainedObject.isInitialized
            UndoCells(i).ContainedObject.ObjectSize = Cells(i).ContainedObject.ObjectSize
            UndoCells(i).ContainedObject.Text = Cells(i).ContainedObject.Text
            UndoCells(i).ContainedObject.TextJustification = Cells(i).ContainedObject.TextJustification
            UndoCells(i).ContainedObject.ReadData = Cells(i).ContainedObject.ReadData
            UndoCells(i).ContainedObject.ShowUnits = Cells(i).ContainedObject.ShowUnits
        Next
        ' The newest snapshot goes to index 0, so UndoList is ordered from most recent to oldest.
        ' Storing a clone keeps the list entry separate from the UndoCells array, which the next
        ' call refills.
        UndoList.Insert(0, UndoCells.Clone)
        ' A new edit starts a fresh history branch, so any steps that could have been redone are
        ' discarded and the Redo button is turned off.
        RedoList.Clear()
        ButtonRedo.Enabled = False
        ' There is now at least one snapshot to return to, so Undo is enabled.
        ButtonUndo.Enabled = True
    End Sub

    Private Sub ButtonCommsOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCommsOptions.Click
        ' Show the communication menu

        CommsOptions = New PA900_Communications
        ' Show is non-modal, so disabling the main form keeps the user from editing the layout
        ' while the options window is open.
        Me.Enabled = False
        CommsOptions.Show()
        CommsOptions.Focus()
    End Sub

    Private Sub ButtonExportToPA900_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonExportToPA900.Click
        ' Prepare ConnectionType and send command depending on the communication protocol

        'First close any active connection
        disconnect()
        ' The disconnect call above has already closed whatever link overall_status recorded and
        ' reset it, so each export starts with no link open. The branch is then chosen by
        ' ConnectionType, not by the previous status.
        If ConnectionType = Form1.ConnectionTypes.RS232 Then
            ' The status is set before the port is opened. If Open or the send fails, the catch
            ' resets it; if they succeed, a later disconnect knows to close the serial port.
            overall_status = RS232_CONNECTED_STATUS
            SerialPort1.BaudRate = rs232_baud
            SerialPort1.PortName = rs232_portname
            ' RTS/CTS hardware handshaking with DTR raised. Reads and writes give up after 1000
            ' ms, so a silent device raises a timeout inside the Try instead of blocking the UI
            ' thread forever.
            SerialPort1.Handshake = Handshake.RequestToSend
            SerialPort1.ReadTimeout = 1000
            SerialPort1.WriteTimeout = 1000
            SerialPort1.DtrEnable = True
            ' A port that is missing or in use fails to open, and no link is made.
            Try
                ' Any failure to open or send shows the exception message and leaves the state at
                ' not connected. The port object keeps the settings assigned above.
                SerialPort1.Open()
                send_export_command()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                overall_status = NOT_CONNECTED_STATUS
            End Try
        ElseIf ConnectionType = Form1.ConnectionTypes.ENET Then
            ' The current cursor is saved so it can be restored after the blocking connect,
            ' whether that connect succeeds or fails.
            Dim oldc = Windows.Forms.Cursor.Current
            Try
                Windows.Forms.Cursor.Current = Cursors.WaitCursor
                enet_socket = New System.Net.Sockets.TcpClient
                ' enet_address is parsed as a literal IP address, so a malformed string throws
                ' before any connection is tried and is reported by the catch. The connection goes
                ' to fixed TCP port 10733.
                enet_socket.Connect(System.Net.IPAddress.Parse(enet_address), 10733)
                ' The status is recorded only after Connect succeeds. A failed attempt closes the
                ' new client and leaves the state at not connected.
                overall_status = ENET_CONNECTED_STATUS
                send_export_command()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                enet_socket.Close()
                overall_status = NOT_CONNECTED_STATUS
            End Try
            ' Restored after the Try block, so the wait cursor never stays on after an error.
            Windows.Forms.Cursor.Current = oldc
        ElseIf ConnectionType = Form1.ConnectionTypes.GPIB Then
            Dim oldc = Windows.Forms.Cursor.Current
            Try
                ' The device is opened on GPIB board 0 at gpib_address. The status is set only
                ' once the Device constructor has returned without throwing.
                gpib_device = New NationalInstruments.NI4882.Device(0, gpib_address)
                overall_status = GPIB_CONNECTED_STATUS
                send_export_command()
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                overall_status = NOT_CONNECTED_STATUS
            End Try
            Windows.Forms.Cursor.Current = oldc
        ElseIf ConnectionType = Form1.ConnectionTypes.USB Then
            ' An empty usb_dev_str means no USB device was chosen, so nothing is opened and
            ' overall_status stays at not connected.
            If usb_dev_str <> "" Then
                ' The status is set before the device is opened, so disconnect will call
                ' HidUart_Close for this link. The last two Open arguments are the vendor and
                ' product IDs the device must match, and usb_index selects which matching device
                ' is opened.
                overall_status = USB_CONNECTED_STATUS
                SLAB_CP2110.HidUart_Open(usbdevice, usb_index, &H10C4, &H8835)
                ' 115200 baud.
                SLAB_CP2110.HidUart_SetUartConfig(usbdevice, 115200, HID_UART_DATA_BITS.HID_UART_EIGHT_DATA_BITS, HID_UART_PARITY.HID_UART_NO_PARITY, HID_UART_STOP_BITS.HID_UART_SHORT_STOP_BIT, HID_UART_FLOW_CONTROL.HID_UART_RTS_CTS_FLOW_CONTROL)
                ' Read timeout of 100 ms and write timeout of 1000 ms for the HID UART.
                SLAB_CP2110.HidUart_SetTimeouts(usbdevice, 100, 1000)
                send_export_command()
            Else
                MessageBox.Show("No USB Device Available/Selected")
            End If
        Else ' No connection so far so no connectionTipe should be displayed
            ' Reached when ConnectionType holds none of the four handled values; no link is
            ' opened.
            MessageBox.Show("Something Broke?")
        End If
    End Sub

    ''' <summary>
    ''' Closes the link that overall_status says is open, using the call that matches how the export
    ''' handler opened it. An unrecognised status closes nothing. Afterwards the state always reads
    ''' not connected, so calling it twice in a row is harmless.
    ''' </summary>
    Private Sub disconnect()
        If overall_status = RS232_CONNECTED_STATUS Then
            SerialPort1.Close()
        ElseIf overall_status = ENET_CONNECTED_STATUS Then
            enet_socket.Close()
        ElseIf overall_status = GPIB_CONNECTED_STATUS Then
            ' The GPIB link is released by disposing the Device object, unlike the other links,
            ' which are closed.
            gpib_device.Dispose()
        ElseIf overall_status = USB_CONNECTED_STATUS Then
            SLAB_CP2110.HidUart_Close(usbdevice)
        End If
        ' Reset unconditionally, so the next export starts from a known state even when no link
        ' was open.
        overall_status = NOT_CONNECTED_STATUS
    End Sub
End Class
