' Loads a selected screen cell's settings into the editing controls, clears the contents of
' activated cells, and keeps undo and redo history for the whole screen. setAllControls reads the
' cell's DataTypeObject and sets the size, justification, color, text and data-path controls, with
' UpdateInProgress held True throughout. Undo and redo copy the fields of every cell into a new
' array, insert it at index 0 of the opposite list, then copy the snapshot at index 0 of their own
' list back into Cells and remove it, so index 0 is always the newest entry. Delete calls
' SaveToUndo before any cell changes. Ctrl+Z, Y, C, V, X and the Delete key are routed to the
' matching buttons through PerformClick.
Imports System.Runtime.Serialization.Formatters.Binary
Imports PA900_Screen_Editor.PA900ScreenCell 'enable a cell to see its celltype enum
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " Screen Editing   "


    Public Sub setAllControls(ByVal cell As PA900ScreenCell)

        ' Every control assignment below happens while this flag is True; it is cleared only on
        ' the last line of the method.
        UpdateInProgress = True

        ' The caption becomes "Update Cell" for an initialized cell, but nothing in this method
        ' sets it back.
        If cell.ContainedObject.isInitialized Then
            ButtonTextEntryCreateCell.Text = "Update Cell"
        End If

        ' Each size button is checked only when its size matches, so a size matching none of the
        ' four leaves all of them unchecked.
        RadioButtonTextSizeSml.Checked = cell.ContainedObject.ObjectSize = DataTypeObject.Size.Sml
        RadioButtonTextSizeMedSml.Checked = cell.ContainedObject.ObjectSize = DataTypeObject.Size.MedSml
        RadioButtonTextSizeMedLg.Checked = cell.ContainedObject.ObjectSize = DataTypeObject.Size.MedLg
        RadioButtonTextSizeLg.Checked = cell.ContainedObject.ObjectSize = DataTypeObject.Size.Lg


        ' Header cells may use every size. Other cells start with only Sml usable, since Sml's
        ' Enabled is never changed here, and larger sizes are enabled again only when neighbouring
        ' cells are free.
        If cell.CellType = PA900ScreenCell.CellTypes.HeaderCell Then
            RadioButtonTextSizeLg.Enabled = True
            RadioButtonTextSizeMedLg.Enabled = True
            RadioButtonTextSizeMedSml.Enabled = True

        Else
            RadioButtonTextSizeLg.Enabled = False
            RadioButtonTextSizeMedLg.Enabled = False
            RadioButtonTextSizeMedSml.Enabled = False

            ' Right cells keep only Sml. Every other cell needs the cell at CellNumber + 1 to be
            ' uninitialized before any larger size is offered.
            If cell.CellType <> PA900ScreenCell.CellTypes.RightCell Then
                If Not Cells(cell.CellNumber + 1).ContainedObject.isInitialized Then
                    ' For cells above 4, the cell at CellNumber - 3 must have an ObjectSize of at
                    ' most 1, since Not x > 1 equals x <= 1. Otherwise nothing is enabled again.
                    If cell.CellNumber > 4 Then
                        If Not Cells(cell.CellNumber - 3).ContainedObject.ObjectSize > 1 Then
                            If Cells(cell.CellNumber).CellType <> PA900ScreenCell.CellTypes.BottomCell Then
                                ' Uses And, not AndAlso, so the cells at +3, +4 and +5 are all
                                ' read whatever the first test gives, and each index must exist in
                                ' Cells. All three larger sizes open only when +4 and +5 are
                                ' uninitialized and +3 has a size of 0 or less. Otherwise only
                                ' MedSml opens.
                                If Not Cells(cell.CellNumber + 4).ContainedObject.isInitialized And Not Cells(cell.CellNumber + 5).ContainedObject.isInitialized And Cells(cell.CellNumber + 3).ContainedObject.ObjectSize <= 0 Then
                                    RadioButtonTextSizeLg.Enabled = True
                                    RadioButtonTextSizeMedLg.Enabled = True
                                    RadioButtonTextSizeMedSml.Enabled = True
                                Else
                                    RadioButtonTextSizeMedSml.Enabled = True
                                End If
                            Else
                                ' A bottom cell that passed the neighbour checks gets MedSml and
                                ' no more.
                                RadioButtonTextSizeMedSml.Enabled = True

                            End If
                        End If
                    Else
                        ' Example: cell 2 is not a bottom cell. If cells 3, 6 and 7 are
                        ' uninitialized and cell 5 has a size of 0 or less, all three larger sizes
                        ' are enabled. A bottom cell numbered 4 or less gets nothing beyond Sml.
                        If cell.CellType <> PA900ScreenCell.CellTypes.BottomCell Then
                            If Not Cells(cell.CellNumber + 4).ContainedObject.isInitialized And Not Cells(cell.CellNumber + 5).ContainedObject.isInitialized And Cells(cell.CellNumber + 3).ContainedObject.ObjectSize <= 0 Then
                                RadioButtonTextSizeLg.Enabled = True
                                RadioButtonTextSizeMedLg.Enabled = True
                                RadioButtonTextSizeMedSml.Enabled = True
                            Else
                                RadioButtonTextSizeMedSml.Enabled = True
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' As with size, a justification value outside these three leaves all three buttons
        ' unchecked.
        RadioButtonTextJustificationLeft.Checked = cell.ContainedObject.TextJustification = DataTypeObject.Justification.Left
        RadioButtonTextJustificationCenter.Checked = cell.ContainedObject.TextJustification = DataTypeObject.Justification.Center
        RadioButtonTextJustificationRight.Checked = cell.ContainedObject.TextJustification = DataTypeObject.Justification.Right

        LabelTextColor.ForeColor = cell.ContainedObject.Color


        If cell.ContainedObject.DataType = DataTypeObject.DataTypes.Data Then

            Dim i As Integer = 0
            Dim field1 As String = ""
            Dim field2 As String = ""
            Dim field3 As String = ""
            Dim field4 As String = ""


            RadioButtonDataTextData.Checked = True

            ' The cell's own fields go into holderDef as the wizard builds them (a CH field 2 has
            ' no field 3), so a field changed afterwards rebuilds only that part of this path.
            Dim j As Integer = 0
            holderDef.Field1 = ExtractStringColon(cell.ContainedObject.ReadData, j)
            holderDef.Field2 = ExtractStringColon(cell.ContainedObject.ReadData, j)
            holderDef.Field3 = If(holderDef.Field2.Contains("CH"), "", ExtractStringColon(cell.ContainedObject.ReadData, j))
            holderDef.Field4 = ExtractStringColon(cell.ContainedObject.ReadData, j)
            holderDef.Field5 = ExtractStringColon(cell.ContainedObject.ReadData, j)

            ' i starts again at 0, so this pass reads the path from its first field, independent
            ' of the holderDef pass above.
            field1 = ExtractStringColon(cell.ContainedObject.ReadData, i)
            field2 = ExtractStringColon(cell.ContainedObject.ReadData, i)
            Dim startNumber As Decimal

            ' A field 2 of the form "CH3" puts 3 in the channel box and leaves "CH" to match the
            ' radio button. This branch reads no field 3, so field3 stays empty and NONE is chosen
            ' for it.
            If field2.Contains("CH") Then
                NumericUpDownField2CH.Value = field2.Substring(2)
                field2 = "CH"

                ' In a CH path the token after field 2 is field 4, because no field 3 is stored.
                field4 = ExtractStringColon(cell.ContainedObject.ReadData, i)
                ' Only these tokens carry a start number after one letter: H-prefixed tokens other
                ' than "HIPK", %-prefixed tokens other than those starting with "%S", and
                ' P-prefixed tokens other than "PK". The rest go to the button match whole.
                If (field4.StartsWith("H") And field4 <> "HIPK") Or (field4.StartsWith("%") And Not field4.StartsWith("%S")) Or (field4.StartsWith("P") And field4 <> "PK") Then
                    ' The text after the letter is converted to Decimal, so a token in this branch
                    ' needs digits there. Example: "H3" gives startNumber 3 and field4 "H".
                    startNumber = field4.Substring(1)
                    field4 = field4.First.ToString

                    Select Case field4
                        Case "H"
                            NumericUpDownField4H.Value = startNumber
                            ' Minimum is raised to the start before Value is set, so the end box
                            ' cannot show less than the start. An end stored below the start
                            ' cannot be assigned and raises an exception.
                            NumericUpDownField5EndH.Minimum = startNumber
                            ' H and % tokens are followed by an end field. For example "...:H3:10"
                            ' gives a start of 3 and an end of 10.
                            NumericUpDownField5EndH.Value = ExtractStringColon(cell.ContainedObject.ReadData, i)
                        Case "%"
                            NumericUpDownField4Percent.Value = startNumber
                            NumericUpDownField5EndH.Minimum = startNumber
                            NumericUpDownField5EndH.Value = ExtractStringColon(cell.ContainedObject.ReadData, i)
                        ' A P token reads no end field, so the path is consumed up to the P token.
                        Case "P"
                            NumericUpDownField4P.Value = startNumber
                    End Select
                ElseIf field4.StartsWith("%S") Then
                    ' Example: "%S5" gives startNumber 5 and field4 "%S". A bare "%S" skips the
                    ' boxes, but an end field is still read after it in both cases.
                    If field4 <> "%S" Then
                        startNumber = field4.Substring(2)
                        field4 = field4.Substring(0, 2)
                        NumericUpDownField4PercentS.Value = startNumber
                        NumericUpDownField5EndH.Minimum = startNumber
                    End If
                    NumericUpDownField5EndH.Value = ExtractStringColon(cell.ContainedObject.ReadData, i)
                End If

            Else
                ' "VPA2" puts 2 in the A box and keeps "VPA" for the button match. Unlike CH, a
                ' VPA path goes on to read field 3 before field 4.
                If field2.StartsWith("VPA") Then
                    NumericUpDownField2A.Value = field2.Substring(3)
                    field2 = "VPA"

                    field3 = ExtractStringColon(cell.ContainedObject.ReadData, i)
                    field4 = ExtractStringColon(cell.ContainedObject.ReadData, i)

                    If (field4.StartsWith("H") And field4 <> "HIPK") Or (field4.StartsWith("%") And Not field4.StartsWith("%S")) Or (field4.StartsWith("P") And field4 <> "PK") Then
                        startNumber = field4.Substring(1)
                        field4 = field4.First.ToString


                        Select Case field4
                            Case "H"
                                NumericUpDownField4H.Value = startNumber
                                NumericUpDownField5EndH.Minimum = startNumber
                                NumericUpDownField5EndH.Value = ExtractStringColon(cell.ContainedObject.ReadData, i)
                            Case "%"
                                NumericUpDownField4Percent.Value = startNumber
                                NumericUpDownField5EndH.Minimum = startNumber
                                NumericUpDownField5EndH.Value = ExtractStringColon(cell.ContainedObject.ReadData, i)
                            Case "P"
                                NumericUpDownField4P.Value = startNumber
                        End Select
                    ElseIf field4.StartsWith("%S") Then
                        If field4 <> "%S" Then
                            startNumber = field4.Substring(2)
                            field4 = field4.Substring(0, 2)
                            NumericUpDownField4PercentS.Value = startNumber
                            NumericUpDownField5EndH.Minimum = startNumber
                        End If
                        NumericUpDownField5EndH.Value = ExtractStringColon(cell.ContainedObject.ReadData, i)
                    End If

                Else

                    ' Any other field 2, including an empty one, is followed by field 3 and then
                    ' field 4 in order.
                    field3 = ExtractStringColon(cell.ContainedObject.ReadData, i)

                    field4 = ExtractStringColon(cell.ContainedObject.ReadData, i)
                    ' Here "%S" is a separate field 4 token. It is kept whole as "%S" so it
                    ' matches its own button, and it is followed by an end harmonic field. A
                    ' bare "%S" has no start number, so the %S box keeps its value.
                    If (field4.StartsWith("H") And field4 <> "HIPK") Or (field4.StartsWith("%") And Not field4.StartsWith("%S")) Or (field4.StartsWith("P") And field4 <> "PK") Then

                        startNumber = field4.Substring(1)
                        field4 = field4.First.ToString

                        Select Case field4
                            Case "H"
                                NumericUpDownField4H.Value = startNumber
                                NumericUpDownField5EndH.Minimum = startNumber
                                NumericUpDownField5EndH.Value = ExtractStringColon(cell.ContainedObject.ReadData, i)
                            Case "%"
                                NumericUpDownField4Percent.Value = startNumber
                                NumericUpDownField5EndH.Minimum = startNumber
                                NumericUpDownField5EndH.Value = ExtractStringColon(cell.ContainedObject.ReadData, i)
                            Case "P"
                                NumericUpDownField4P.Value = startNumber
                        End Select

                    ElseIf field4.StartsWith("%S") Then

                        If field4 <> "%S" Then
                            startNumber = field4.Substring(2)
                            field4 = field4.Substring(0, 2)
                            NumericUpDownField4PercentS.Value = startNumber
                            NumericUpDownField5EndH.Minimum = startNumber
                        End If
                        NumericUpDownField5EndH.Value = ExtractStringColon(cell.ContainedObject.ReadData, i)
                    End If

                End If
            End If

            ' An empty field selects its NONE button here. The loops below can undo this, so the
            ' same checks are repeated after them.
            If field2 = "" Then
                RadioButtonField2NONE.Checked = True
            End If
            If field3 = "" Then
                RadioButtonField3NONE.Checked = True
            End If
            If field4 = "" Then
                RadioButtonField4NONE.Checked = True
            End If


            ' Each radio button in the group is checked exactly when its Text equals the parsed
            ' field. A field1 that matches no button leaves group 1 with nothing checked.
            For Each ctl As Control In GroupBoxField1.Controls
                If TypeOf ctl Is RadioButton Then
                    TryCast(ctl, RadioButton).Checked = ctl.Text = field1
                End If
            Next
            For Each ctl As Control In GroupBoxField2.Controls
                If TypeOf ctl Is RadioButton Then
                    TryCast(ctl, RadioButton).Checked = ctl.Text = field2
                End If
            Next
            For Each ctl As Control In GroupBoxField3.Controls
                If TypeOf ctl Is RadioButton Then
                    TryCast(ctl, RadioButton).Checked = ctl.Text = field3
                End If
            Next
            For Each ctl As Control In GroupBoxField4.Controls
                If TypeOf ctl Is RadioButton Then
                    TryCast(ctl, RadioButton).Checked = ctl.Text = field4
                End If
            Next

            ' The loops above set Checked to False on every button whose Text differs from the
            ' field, NONE included, so NONE is selected again here for any empty field.
            If field2 = "" Then
                RadioButtonField2NONE.Checked = True
            End If
            If field3 = "" Then
                RadioButtonField3NONE.Checked = True
            End If
            If field4 = "" Then
                RadioButtonField4NONE.Checked = True
            End If

            ' Only 1 and 0 are mapped. Any other ShowUnits value leaves both unit buttons
            ' unchecked.
            RadioButtonShowMeasUnits.Checked = cell.ContainedObject.ShowUnits = 1
            RadioButtonNotShowMeasUnits.Checked = cell.ContainedObject.ShowUnits = 0

            TextBoxTextEntry.Text = cell.ContainedObject.Text

        ElseIf cell.ContainedObject.DataType = DataTypeObject.DataTypes.Text Then

            ' Text cells set only the type button and the text. The data-path controls are left as
            ' they were.
            RadioButtonDataTextText.Checked = True
            TextBoxTextEntry.Text = cell.ContainedObject.Text
        Else
            ' A DataType that is neither Data nor Text ends with resetAllControls, still inside
            ' the UpdateInProgress window.
            resetAllControls()
        End If
        UpdateInProgress = False

    End Sub


    ''' <summary>
    ''' SaveToUndo runs before the loop, so it runs even when no cell is activated. Every activated
    ''' cell gets a fresh DataTypeObject, so a multi-cell selection is cleared in one step.
    ''' </summary>
    Private Sub ButtonCellOptionsDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCellOptionsDelete.Click
        SaveToUndo()
        For Each cell As PA900ScreenCell In Cells
            If cell.isActivated Then
                cell.ContainedObject = New DataTypeObject
                ' CheckObject runs straight after the replacement, so the cell reflects its new
                ' empty object.
                cell.CheckObject()
            End If
        Next

        resetAllControls()
    End Sub

    ''' <summary>
    ''' The Delete button is shown whenever any control is added to this group box, and this file
    ''' never hides it again.
    ''' </summary>
    Private Sub GroupBoxCreatedCell_ControlAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ControlEventArgs) Handles GroupBoxCreatedCell.ControlAdded
        ButtonCellOptionsDelete.Visible = True
    End Sub


#End Region


#Region " Redo / Undo"

    ''' <summary>
    ''' UndoList must hold at least one snapshot of NumOfCells cells. The button is disabled when
    ''' the list empties, and Ctrl+Z goes through PerformClick, which does not click a disabled
    ''' button.
    ''' </summary>
    Private Sub ButtonUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUndo.Click

        ' Every selection is cleared before the restore, so no cell stays activated against
        ' contents it no longer has.
        For Each cell As PA900ScreenCell In Cells
            cell.isActivated = False
            cell.BackColor = Color.Black
        Next

        resetAllControls()

        ' Field values are copied into new PA900ScreenCell objects instead of storing the live
        ' cells, so later edits to Cells do not change this snapshot.
        Dim TempUndo(NumOfCells - 1) As PA900ScreenCell

        Dim i As Integer

        For i = 0 To NumOfCells - 1
            TempUndo(i) = New PA900ScreenCell
            TempUndo(i).ContainedObject.Color = Cells(i).ContainedObject.Color
            TempUndo(i).ContainedObject.DataType = Cells(i).ContainedObject.DataType
            TempUndo(i).ContainedObject.isInitialized = Cells(i).ContainedObject.isInitialized
            TempUndo(i).ContainedObject.ObjectSize = Cells(i).ContainedObject.ObjectSize
            TempUndo(i).ContainedObject.Text = Cells(i).ContainedObject.Text
            TempUndo(i).ContainedObject.TextJustification = Cells(i).ContainedObject.TextJustification
            TempUndo(i).ContainedObject.ReadData = Cells(i).ContainedObject.ReadData
            TempUndo(i).ContainedObject.ShowUnits = Cells(i).ContainedObject.ShowUnits
        Next

        ' The current screen goes to the front of RedoList before anything is overwritten, so this
        ' undo can itself be redone.
        RedoList.Insert(0, TempUndo.Clone)

        'undo from undolist
        For i = 0 To NumOfCells - 1

            ' Fields are copied out of the snapshot one by one instead of swapping objects, so the
            ' cells in Cells keep their identity and only their contents change.
            Cells(i).ContainedObject.Color = UndoList.First.ElementAt(i).ContainedObject.Color
            Cells(i).ContainedObject.DataType = UndoList.First.ElementAt(i).ContainedObject.DataType
            Cells(i).ContainedObject.isInitialized = UndoList.First.ElementAt(i).ContainedObject.isInitialized
            Cells(i).ContainedObject.ObjectSize = UndoList.First.ElementAt(i).ContainedObject.ObjectSize
            Cells(i).ContainedObject.Text = UndoList.First.ElementAt(i).ContainedObject.Text
            Cells(i).ContainedObject.TextJustification = UndoList.First.ElementAt(i).ContainedObject.TextJustification
            Cells(i).ContainedObject.ReadData = UndoList.First.ElementAt(i).ContainedObject.ReadData
            Cells(i).ContainedObject.ShowUnits = UndoList.First.ElementAt(i).ContainedObject.ShowUnits
            Cells(i).CheckObject()


        Next

        ' This second pass runs CheckObject again for initialized cells, once every cell holds its
        ' restored values.
        For i = 0 To NumOfCells - 1

            If Cells(i).ContainedObject.isInitialized Then

                Cells(i).CheckObject()
            End If

        Next

        ButtonRedo.Enabled = True
        ' The used snapshot is removed only after it has been applied. When the list reaches zero,
        ' Undo is disabled, which keeps First off an empty list.
        UndoList.RemoveAt(0)
        If UndoList.Count = 0 Then
            ButtonUndo.Enabled = False
        End If

        ' GroupBoxGetStarted is shown, since no cell is selected after the restore.
        resetAllControls()
        GroupBoxTextSize.BringToFront()
        GroupBoxGetStarted.Visible = True


    End Sub

    ''' <summary>
    ''' Mirrors undo with the lists swapped: the current screen goes to the front of UndoList and
    ''' the newest RedoList snapshot is applied. Redo is disabled once RedoList is empty.
    ''' </summary>
    Private Sub ButtonRedo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRedo.Click

        For Each cell As PA900ScreenCell In Cells
            cell.isActivated = False
            cell.BackColor = Color.Black
        Next

        resetAllControls()

        Dim TempUndo(NumOfCells - 1) As PA900ScreenCell

        Dim i As Integer

        For i = 0 To NumOfCells - 1
            TempUndo(i) = New PA900ScreenCell
            TempUndo(i).ContainedObject.Color = Cells(i).ContainedObject.Color
            TempUndo(i).ContainedObject.DataType = Cells(i).ContainedObject.DataType
            TempUndo(i).ContainedObject.isInitialized = Cells(i).ContainedObject.isInitialized
            TempUndo(i).ContainedObject.ObjectSize = Cells(i).ContainedObject.ObjectSize
            TempUndo(i).ContainedObject.Text = Cells(i).ContainedObject.Text
            TempUndo(i).ContainedObject.TextJustification = Cells(i).ContainedObject.TextJustification
            TempUndo(i).ContainedObject.ReadData = Cells(i).ContainedObject.ReadData
            TempUndo(i).ContainedObject.ShowUnits = Cells(i).ContainedObject.ShowUnits
        Next

        ' Saving to UndoList first means a redo can be undone again, so the two lists together
        ' keep every step.
        UndoList.Insert(0, TempUndo.Clone)

        'redo from redolist
        For i = 0 To NumOfCells - 1
            Cells(i).ContainedObject.Color = RedoList.First.ElementAt(i).ContainedObject.Color
            Cells(i).ContainedObject.DataType = RedoList.First.ElementAt(i).ContainedObject.DataType
            Cells(i).ContainedObject.isInitialized = RedoList.First.ElementAt(i).ContainedObject.isInitialized
            Cells(i).ContainedObject.ObjectSize = RedoList.First.ElementAt(i).ContainedObject.ObjectSize
            Cells(i).ContainedObject.Text = RedoList.First.ElementAt(i).ContainedObject.Text
            Cells(i).ContainedObject.TextJustification = RedoList.First.ElementAt(i).ContainedObject.TextJustification
            Cells(i).ContainedObject.ReadData = RedoList.First.ElementAt(i).ContainedObject.ReadData
            Cells(i).ContainedObject.ShowUnits = RedoList.First.ElementAt(i).ContainedObject.ShowUnits
            Cells(i).CheckObject()

        Next
        ' As in undo, initialized cells are checked again after every cell has been restored.
        For i = 0 To NumOfCells - 1

            If Cells(i).ContainedObject.isInitialized Then
                Cells(i).CheckObject()


            End If

        Next


        ButtonUndo.Enabled = True
        RedoList.RemoveAt(0)
        If RedoList.Count = 0 Then
            ButtonRedo.Enabled = False
        End If


        resetAllControls()
        GroupBoxTextSize.BringToFront()
        GroupBoxGetStarted.Visible = True



    End Sub

    ''' <summary>
    ''' Each shortcut is tested on its own and triggers its button through PerformClick, so a
    ''' disabled button ignores the key. Delete needs no modifier.
    ''' </summary>
    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Z AndAlso e.Control Then
            ButtonUndo.PerformClick()
        End If
        If e.KeyCode = Keys.Y AndAlso e.Control Then
            ButtonRedo.PerformClick()
        End If
        If e.KeyCode = Keys.C AndAlso e.Control Then
            ButtonCellOptionsCopy.PerformClick()
        End If
        If e.KeyCode = Keys.V AndAlso e.Control Then
            ButtonCellOptionsPaste.PerformClick()
        End If
        If e.KeyCode = Keys.X AndAlso e.Control Then
            ButtonCellOptionsCut.PerformClick()
        End If
        If e.KeyCode = Keys.Delete Then
            ButtonCellOptionsDelete.PerformClick()
        End If

    End Sub

#End Region

End Class
