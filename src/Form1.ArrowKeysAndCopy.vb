' Lets the arrow keys move the single highlighted cell of the Form1 screen layout, and copies the
' highlighted cell's contents into a held cell for later pasting. ProcessCmdKey finds the
' activated cell in Cells by index and picks a neighbour. The index offset depends on the cell's
' Column and CellType and on the ObjectSize of the objects around it. It then swaps activation and
' back colours and rebuilds the option controls from the new cell through resetAllControls and
' setAllControls. The copy handler reads the same isActivated flags, fills CutCopyCell and then
' enables ButtonCellOptionsPaste.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Intercepts key presses before the focused control sees them. The GoTo chain tests Up, Down,
    ''' Left and Right in turn, and only other keys reach the base handler at fell. keyData is
    ''' compared with the bare key value, so an arrow pressed with Shift, Ctrl or Alt does not match
    ''' and goes to the base class. Each arrow section returns True on every path, so a plain arrow
    ''' press is always consumed, even when no cell is active or no move applies.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef Msg As Message, keyData As Keys) As Boolean

        ' Up handling starts its search at index 1, so when cell 0 is the active one nothing moves
        ' and the key is still consumed.
        If Not keyData = Keys.Up Then GoTo down
        ' Raised before the cell and control changes below, and cleared after setAllControls in
        ' each move, or before the key is consumed when no move is made.
        UpdateInProgress = True
        '-----------------------------------------------------------------

        'UP

        For i As Integer = 1 To NumOfCells - 1
            ' The first activated cell found in ascending order is the one moved, and each move
            ' returns at once, so at most one cell changes per key press.
            If Cells(i).isActivated Then
                ' Indices 1 to 4 all move straight to cell 0. Indices 5 to 8 end at five or four
                ' back, and only indices above 8 may also look eight or nine back.
                If i > 4 Then
                    If i > 8 Then
                        ' Outside column 0 the candidates are tried in a fixed order. Nine back,
                        ' then eight back, is taken when it holds an object with ObjectSize above
                        ' 1. Next comes five back when it holds any object with ObjectSize above
                        ' 0, and four back is the fallback. For example, with cell 10 active in
                        ' column 1, cells 1, 2 and 5 are tested in that order and cell 6 is used
                        ' if none qualifies.
                        If Not Cells(i).Column = 0 Then
                            If Cells(i - 9).ContainedObject.ObjectSize > 1 Then
                                ' Every move follows the same order. The target is activated and
                                ' highlighted before the current cell is cleared. Then
                                ' resetAllControls runs before setAllControls is given the target,
                                ' so the option controls end up showing the target cell.
                                Cells(i - 9).isActivated = True
                                Cells(i - 9).BackColor = Color.FromKnownColor(KnownColor.MenuHighlight)
                                Cells(i).isActivated = False
                                ' Setting the old cell back to Black leaves the newly activated
                                ' cell as the only one shown in MenuHighlight.
                                Cells(i).BackColor = Color.Black
                                resetAllControls()
                                ' GroupBoxTextSize is raised and GroupBoxGetStarted hidden on
                                ' every move, whatever the target cell holds.
                                GroupBoxTextSize.BringToFront()
                                setAllControls(Cells(i - 9))
                                GroupBoxGetStarted.Visible = False
                                UpdateInProgress = False
                                Return True
                            ElseIf Cells(i - 8).ContainedObject.ObjectSize > 1 Then
                                Cells(i - 8).isActivated = True
                                Cells(i - 8).BackColor = Color.FromKnownColor(KnownColor.MenuHighlight)
                                Cells(i).isActivated = False
                                Cells(i).BackColor = Color.Black
                                resetAllControls()
                                GroupBoxTextSize.BringToFront()
                                setAllControls(Cells(i - 8))
                                GroupBoxGetStarted.Visible = False
                                UpdateInProgress = False
                                Return True
                            ElseIf Cells(i - 5).ContainedObject.ObjectSize > 0 Then
                                Cells(i - 5).isActivated = True
                                Cells(i - 5).BackColor = Color.FromKnownColor(KnownColor.MenuHighlight)
                                Cells(i).isActivated = False
                                Cells(i).BackColor = Color.Black
                                resetAllControls()
                                GroupBoxTextSize.BringToFront()
                                setAllControls(Cells(i - 5))
                                GroupBoxGetStarted.Visible = False
                                UpdateInProgress = False
                                Return True
                            Else
                                Cells(i - 4).isActivated = True
                                Cells(i - 4).BackColor = Color.FromKnownColor(KnownColor.MenuHighlight)
                                Cells(i).isActivated = False
                                Cells(i).BackColor = Color.Black
                                resetAllControls()
                                GroupBoxTextSize.BringToFront()
                                setAllControls(Cells(i - 4))
                                GroupBoxGetStarted.Visible = False
                                UpdateInProgress = False
                                Return True

                            End If
                        ElseIf Cells(i - 8).ContainedObject.ObjectSize > 1 Then
                            ' In column 0 with an index above 8, only eight back is checked, for
                            ' an object with ObjectSize above 1, before the four-back fallback;
                            ' nine back and five back are never tried here.
                            Cells(i - 8).isActivated = True
                            Cells(i - 8).BackColor = Color.FromKnownColor(KnownColor.MenuHighlight)
                            Cells(i).isActivated = False
                            Cells(i).BackColor = Color.Black
                            resetAllControls()
                            GroupBoxTextSize.BringToFront()
                            setAllControls(Cells(i - 8))
                            GroupBoxGetStarted.Visible = False
                            UpdateInProgress = False
                            Return True
                        Else
                            Cells(i - 4).isActivated = True
                            Cells(i - 4).BackColor = Color.FromKnownColor(KnownColor.MenuHighlight)
                            Cells(i).isActivated = False
                            Cells(i).BackColor = Color.Black
                            resetAllControls()
                            GroupBoxTextSize.BringToFront()
                            setAllControls(Cells(i - 4))
                            GroupBoxGetStarted.Visible = False
                            UpdateInProgress = False
                            Return True
                        End If

                    ElseIf Not Cells(i).Column = 0 Then
                        ' For indices 5 to 8 outside column 0, five back is taken when it holds an
                        ' object with ObjectSize above 0, otherwise four back. For example, cell 7
                        ' tests cell 2 and falls back to cell 3.
                        If Cells(i - 5).ContainedObject.ObjectSize > 0 Then
                            Cells(i - 5).isActivated = True
                            Cells(i - 5).BackColor = Color.FromKnownColor(KnownColor.MenuHighlight)
                            Cells(i).isActivated = False
                            Cells(i).BackColor = Color.Black
                            resetAllControls()
                            GroupBoxTextSize.BringToFront()
                            setAllControls(Cells(i - 5))
                            GroupBoxGetStarted.Visible = False
                            UpdateInProgress = False
                            Return True

                        Else
                            Cells(i - 4).isActivated = True
                            Cells(i - 4).BackColor = Color.FromKnownColor(KnownColor.MenuHighlight)
                            Cells(i).isActivated = False
                            Cells(i).BackColor = Color.Black
                            resetAllControls()
                            GroupBoxTextSize.BringToFront()
                            setAllControls(Cells(i - 4))
                            GroupBoxGetStarted.Visible = False
                            UpdateInProgress = False
                            Return True
                        End If
                    Else

                        ' Indices 5 to 8 in column 0 always go four back, with no size test.
                        Cells(i - 4).isActivated = True
                        Cells(i - 4).BackColor = Color.FromKnownColor(KnownColor.MenuHighlight)
                        Cells(i).isActivated = False
                        Cells(i).BackColor = Color.Black
                        resetAllControls()
                        GroupBoxTextSize.BringToFront()
                        setAllControls(Cells(i - 4))
                        GroupBoxGetStarted.Visible = False
                        UpdateInProgress = False
                        Return True
                    End If

                Else
                    ' Cells 1 to 4 all go to cell 0, whatever their column or object size.
                    Cells(0).isActivated = True
                    Cells(0).BackColor = Color.FromKnownColor(KnownColor.MenuHighlight)
                    Cells(i).isActivated = False
                    Cells(i).BackColor = Color.Black
                    resetAllControls()
                    GroupBoxTextSize.BringToFront()
                    setAllControls(Cells(0))
                    GroupBoxGetStarted.Visible = False
                    UpdateInProgress = False
                    Return True
                End If
            End If
        Next

        ' Reached only when no cell from index 1 upward is active. The flag is cleared and the key
        ' is consumed without a move.
        UpdateInProgress = False
        Return True

down:

        ' Down handling scans from index 0, so unlike Up it can move the selection away from cell
        ' 0.
        If Not keyData = Keys.Down Then GoTo leftKey
        UpdateInProgress = True
        '-----------------------------------------------------------------

        'DOWN

        For i As Integer = 0 To NumOfCells - 1
            If Cells(i).isActivated Then
                ' A HeaderCell always moves to the next index, without checking its own ObjectSize
                ' or the target's.
                If Cells(i).CellType = PA900ScreenCell.CellTypes.HeaderCell Then
                    Cells(i + 1).isActivated = True
                    Cells(i + 1).BackColor = Color.FromKnownColor(KnownColor.MenuHighlight)
                    Cells(i).isActivated = False
                    Cells(i).BackColor = Color.Black
                    resetAllControls()
                    GroupBoxTextSize.BringToFront()
                    setAllControls(Cells(i + 1))
                    GroupBoxGetStarted.Visible = False
                    UpdateInProgress = False
                    Return True

                ElseIf Not (Cells(i).CellType = PA900ScreenCell.CellTypes.BottomCell) And Not (i = NumOfCells - 1) Then
                    ' Cells typed BottomCell and the last index never move down. Otherwise the
                    ' current object's ObjectSize decides the step: under 2 looks three or four
                    ' ahead, and 2 or more looks seven or eight ahead.
                    If Cells(i).ContainedObject.ObjectSize < 2 Then
                        ' For objects with ObjectSize under 2, both sides of this test choose the
                        ' target the same way. The move goes three ahead if that cell holds an
                        ' object with ObjectSize above 0, else four ahead. For example, cell 9
                        ' goes to 12 when 12 holds an object, otherwise to 13.
                        If i <= 49 Then
                            If Cells(i + 3).ContainedObject.ObjectSize > 0 Then
                                Cells(i + 3).isActivated = True
                                Cells(i + 3).BackColor = Color.FromKnownColor(KnownColor.MenuHighlight)
                                Cells(i).isActivated = False
                                Cells(i).BackColor = Color.Black
                                resetAllControls()
                                GroupBoxTextSize.BringToFront()
                                setAllControls(Cells(i + 3))
                                GroupBoxGetStarted.Visible = False
                                UpdateInProgress = False
                                Return True

                            Else
                                Cells(i + 4).isActivated = True
                                Cells(i + 4).BackColor = Color.FromKnownColor(KnownColor.MenuHighlight)
                                Cells(i).isActivated = False
                                Cells(i).BackColor = Color.Black
                                resetAllControls()
                                GroupBoxTextSize.BringToFront()
                                setAllControls(Cells(i + 4))
                                GroupBoxGetStarted.Visible = False
                                UpdateInProgress = False
                                Return True

                            End If
                        Else


                            If Cells(i + 3).ContainedObject.ObjectSize > 0 Then
                                Cells(i + 3).isActivated = True
                                Cells(i + 3).BackColor = Color.FromKnownColor(KnownColor.MenuHighlight)
                                Cells(i).isActivated = False
                                Cells(i).BackColor = Color.Black
                                resetAllControls()
                                GroupBoxTextSize.BringToFront()
                                setAllControls(Cells(i + 3))
                                GroupBoxGetStarted.Visible = False
                                UpdateInProgress = False
                                Return True

                            Else
                                Cells(i + 4).isActivated = True
                                Cells(i + 4).BackColor = Color.FromKnownColor(KnownColor.MenuHighlight)
                                Cells(i).isActivated = False
                                Cells(i).BackColor = Color.Black
                                resetAllControls()
                                GroupBoxTextSize.BringToFront()
                                setAllControls(Cells(i + 4))
                                GroupBoxGetStarted.Visible = False
                                UpdateInProgress = False
                                Return True

                            End If
                        End If
                    Else
                        ' Objects with ObjectSize 2 or more move only when the index is 49 or
                        ' less. They go seven ahead if that cell holds an object, else eight
                        ' ahead, so cell 10 tries 17 and then 18. Above 49 no move is made, the
                        ' scan carries on, and the key is consumed after the loop.
                        If i <= 49 Then
                            If Cells(i + 7).ContainedObject.ObjectSize > 0 Then
                                Cells(i + 7).isActivated = True
                                Cells(i + 7).BackColor = Color.FromKnownColor(KnownColor.MenuHighlight)
                                Cells(i).isActivated = False
                                Cells(i).BackColor = Color.Black
                                resetAllControls()
                                GroupBoxTextSize.BringToFront()
                                setAllControls(Cells(i + 7))
                                GroupBoxGetStarted.Visible = False
                                UpdateInProgress = False
                                Return True

                            Else
                                Cells(i + 8).isActivated = True
                                Cells(i + 8).BackColor = Color.FromKnownColor(KnownColor.MenuHighlight)
                                Cells(i).isActivated = False
                                Cells(i).BackColor = Color.Black
                                resetAllControls()
                                GroupBoxTextSize.BringToFront()
                                setAllControls(Cells(i + 8))
                                GroupBoxGetStarted.Visible = False
                                UpdateInProgress = False
                                Return True

                            End If

                        End If
                    End If
                End If
            End If
        Next
        ' Reached when no active cell qualified for a move, which includes a BottomCell, the last
        ' index and a large object past index 49.
        UpdateInProgress = False
        Return True

leftKey:

        ' Left handling also starts at index 1, and cells in column 0 are never moved.
        If Not keyData = Keys.Left Then GoTo rightKey
        UpdateInProgress = True
        '-----------------------------------------------------------------

        'LEFT

        For i As Integer = 1 To NumOfCells - 1
            If Cells(i).isActivated Then
                If Not Cells(i).Column = 0 Then
                    If i > 6 Then
                        ' Above index 6, two back is taken when it holds an object with ObjectSize
                        ' above 0. Six back is taken when it holds one with ObjectSize above 1,
                        ' and one back only when neither holds. Together the three tests cover
                        ' every case. And does not short-circuit, so both operands are read, and i
                        ' - 6 is at least 1 for these indices. For example, cell 9 tests cells 7
                        ' and 3.
                        If Cells(i - 2).ContainedObject.ObjectSize <= 0 And Cells(i - 6).ContainedObject.ObjectSize <= 1 Then
                            Cells(i - 1).isActivated = True
                            Cells(i - 1).BackColor = Color.FromKnownColor(KnownColor.MenuHighlight)
                            Cells(i).isActivated = False
                            Cells(i).BackColor = Color.Black
                            resetAllControls()
                            GroupBoxTextSize.BringToFront()
                            setAllControls(Cells(i - 1))
                            GroupBoxGetStarted.Visible = False
                            UpdateInProgress = False
                            Return True
                        ElseIf Cells(i - 2).ContainedObject.ObjectSize > 0 Then
                            Cells(i - 2).isActivated = True
                            Cells(i - 2).BackColor = Color.FromKnownColor(KnownColor.MenuHighlight)
                            Cells(i).isActivated = False
                            Cells(i).BackColor = Color.Black
                            resetAllControls()
                            GroupBoxTextSize.BringToFront()
                            setAllControls(Cells(i - 2))
                            GroupBoxGetStarted.Visible = False
                            UpdateInProgress = False
                            Return True
                        ElseIf Cells(i - 6).ContainedObject.ObjectSize > 1 Then
                            Cells(i - 6).isActivated = True
                            Cells(i - 6).BackColor = Color.FromKnownColor(KnownColor.MenuHighlight)
                            Cells(i).isActivated = False
                            Cells(i).BackColor = Color.Black
                            resetAllControls()
                            GroupBoxTextSize.BringToFront()
                            setAllControls(Cells(i - 6))
                            GroupBoxGetStarted.Visible = False
                            UpdateInProgress = False
                            Return True
                        End If
                    Else
                        ' For indices up to 6, only two back is examined. The move goes two back
                        ' when that cell holds an object with ObjectSize above 0, else one back.
                        ' For example, cell 6 checks cell 4 and otherwise goes to cell 5.
                        If Cells(i - 2).ContainedObject.ObjectSize <= 0 Then
                            Cells(i - 1).isActivated = True
                            Cells(i - 1).BackColor = Color.FromKnownColor(KnownColor.MenuHighlight)
                            Cells(i).isActivated = False
                            Cells(i).BackColor = Color.Black
                            resetAllControls()
                            GroupBoxTextSize.BringToFront()
                            setAllControls(Cells(i - 1))
                            GroupBoxGetStarted.Visible = False
                            UpdateInProgress = False
                            Return True
                        Else
                            Cells(i - 2).isActivated = True
                            Cells(i - 2).BackColor = Color.FromKnownColor(KnownColor.MenuHighlight)
                            Cells(i).isActivated = False
                            Cells(i).BackColor = Color.Black
                            resetAllControls()
                            GroupBoxTextSize.BringToFront()
                            setAllControls(Cells(i - 2))
                            GroupBoxGetStarted.Visible = False
                            UpdateInProgress = False
                            Return True
                        End If
                    End If
                End If
            End If
        Next
        ' Reached for an active cell in column 0 or when no cell from index 1 up is active; the
        ' key is consumed without a move.
        UpdateInProgress = False
        Return True

rightKey:
        ' Right handling skips cells typed RightCell, and any key other than a plain Right falls
        ' through to the base handler at fell.
        If Not keyData = Keys.Right Then GoTo fell
        UpdateInProgress = True
        '-----------------------------------------------------------------

        'RIGHT

        For i As Integer = 1 To NumOfCells - 1
            If Cells(i).isActivated Then
                If Not Cells(i).CellType = PA900ScreenCell.CellTypes.RightCell Then
                    ' The step depends on the current object's size. Sml objects move one ahead
                    ' or, above index 4, may go three back. Any other size moves two ahead unless
                    ' the cell is in column 2.
                    Select Case Cells(i).ContainedObject.ObjectSize
                        Case DataTypeObject.Size.Sml

                            If i > 4 Then
                                ' A Sml object above index 4 goes three back when that cell holds
                                ' an object with ObjectSize above 1, else one ahead. For example,
                                ' cell 6 tests cell 3 and otherwise goes to cell 7.
                                If Cells(i - 3).ContainedObject.ObjectSize > 1 Then
                                    Cells(i - 3).isActivated = True
                                    Cells(i - 3).BackColor = Color.FromKnownColor(KnownColor.MenuHighlight)
                                    Cells(i).isActivated = False
                                    Cells(i).BackColor = Color.Black
                                    resetAllControls()
                                    GroupBoxTextSize.BringToFront()
                                    setAllControls(Cells(i - 3))
                                    GroupBoxGetStarted.Visible = False
                                    UpdateInProgress = False
                                    Return True
                                Else
                                    Cells(i + 1).isActivated = True
                                    Cells(i + 1).BackColor = Color.FromKnownColor(KnownColor.MenuHighlight)
                                    Cells(i).isActivated = False
                                    Cells(i).BackColor = Color.Black
                                    resetAllControls()
                                    GroupBoxTextSize.BringToFront()
                                    setAllControls(Cells(i + 1))
                                    GroupBoxGetStarted.Visible = False
                                    UpdateInProgress = False
                                    Return True

                                End If
                            Else
                                ' Sml objects at indices 1 to 4 always move one ahead.
                                Cells(i + 1).isActivated = True
                                Cells(i + 1).BackColor = Color.FromKnownColor(KnownColor.MenuHighlight)
                                Cells(i).isActivated = False
                                Cells(i).BackColor = Color.Black
                                resetAllControls()
                                GroupBoxTextSize.BringToFront()
                                setAllControls(Cells(i + 1))
                                GroupBoxGetStarted.Visible = False
                                UpdateInProgress = False
                                Return True

                            End If

                        Case Else
                            ' Any size other than Sml moves two ahead, skipping the next index. In
                            ' column 2 nothing moves, and the key is still consumed.
                            If Not Cells(i).Column = 2 Then
                                Cells(i + 2).isActivated = True
                                Cells(i + 2).BackColor = Color.FromKnownColor(KnownColor.MenuHighlight)
                                Cells(i).isActivated = False
                                Cells(i).BackColor = Color.Black
                                resetAllControls()
                                GroupBoxTextSize.BringToFront()
                                setAllControls(Cells(i + 2))
                                GroupBoxGetStarted.Visible = False
                                UpdateInProgress = False
                                Return True
                            End If
                    End Select
                End If
            End If


        Next
        ' Reached for a RightCell, for a non-Sml object in column 2, or when no active cell is
        ' found.
        UpdateInProgress = False
        Return True

fell:
        ' Only keys other than the four unmodified arrows reach the base class, which keeps its
        ' normal command-key handling.
        Return MyBase.ProcessCmdKey(Msg, keyData)

    End Function

    Private Sub ButtonCellOptionsCopy_Click(sender As Object, e As EventArgs) Handles ButtonCellOptionsCopy.Click
        ' Every cell is scanned with no early exit, so if several are activated the last one found
        ' fills CutCopyCell. If none is activated, CutCopyCell and the Paste button are left as
        ' they were.
        For Each cell In Cells
            If cell.isActivated Then
                ' A new PA900ScreenCell is built for each copy, so CutCopyCell is never the cell
                ' held in Cells. Only the eight ContainedObject properties below are carried over;
                ' cell-level values such as Column, CellType and BackColor are not.
                CutCopyCell = New PA900ScreenCell

                CutCopyCell.ContainedObject.Color = cell.ContainedObject.Color
                CutCopyCell.ContainedObject.DataType = cell.ContainedObject.DataType
                CutCopyCell.ContainedObject.isInitialized = cell.ContainedObject.isInitialized
                CutCopyCell.ContainedObject.ObjectSize = cell.ContainedObject.ObjectSize
                CutCopyCell.ContainedObject.Text = cell.ContainedObject.Text
                CutCopyCell.ContainedObject.TextJustification = cell.ContainedObject.TextJustification
                CutCopyCell.ContainedObject.ReadData = cell.ContainedObject.ReadData
                CutCopyCell.ContainedObject.ShowUnits = cell.ContainedObject.ShowUnits

                ' The Paste button is enabled only once a cell has been copied, so it has a source
                ' when clicked; nothing in this handler disables it again.
                ButtonCellOptionsPaste.Enabled = True
            End If
        Next
    End Sub
End Class
