' Startup code and the step-by-step wizard that fills the form's grid of screen cells. On load the
' form builds the cell grid, creates the undo and redo lists and the scratch HolderCell, and reads
' its connection settings. Each wizard page is a group box that is brought to the front. The pages
' run text size, justification, colour, then data or text; data goes on through the Field pages
' and the units page to text entry. Choices collect in HolderCell and holderDef until the create
' button copies them into every activated cell; Undo and redo snapshots are taken before changes.
Imports NationalInstruments.NI4882
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Save defaults as empty
        holderDef.Field1 = ""
        holderDef.Field2 = ""
        holderDef.Field3 = ""
        holderDef.Field4 = ""
        holderDef.Field5 = ""
        NewCells()
        resetAllControls()
        HolderCell = New PA900ScreenCell()
        ' Undo and redo entries are each a whole array of cells, not single cells.
        UndoList = New List(Of PA900ScreenCell())
        RedoList = New List(Of PA900ScreenCell())
        ' The color dialog holds 16 custom colors. Entry 15 starts as black and entries 0 to 14
        ' start as white.
        CustomColors(15) = 0 'set custom color to black
        For i = 0 To 14
            CustomColors(i) = Color.White.ToArgb()    'set all other custom colors to white
        Next

        'Load Default Values & Communication Objects
        ConnectionType = CType(My.Settings.ConnectionType, ConnectionTypes)
        rs232_baud = My.Settings.RS232_Baud
        rs232_portname = My.Settings.RS232_Port
        enet_address = My.Settings.ENET_Address
        gpib_address = CInt(My.Settings.GPIB_Address)
        usb_dev_str = My.Settings.USB_DevStr
        usb_index = My.Settings.USB_Index
        Dim usb_num As Integer = 0
        ' Asks the CP2110 HID UART library how many attached devices match the given vendor and
        ' product IDs, with usb_num passed in to receive the count.
        SLAB_CP2110.HidUart_GetNumDevices(usb_num, &H10C4, &H8835)

    End Sub

    ''' <summary>
    ''' Rebuilds the cell grid from scratch: cell 0 is a 600x40 header at (25,25) and the cells
    ''' after it fill four columns at x = 25, 175, 325 and 475, with each row 25 pixels below the
    ''' one above it. For example, cell 6 gives i - 1 = 5, so it goes in column 1 at x 175 and y =
    ''' cell 2's y (65) + 25 = 90, in row 2.
    ''' </summary>
    Private Sub NewCells()
        ' Old cell controls are taken out of the group box first, so a rebuild does not leave the
        ' previous grid's controls on screen under the new ones.
        For Each cell In Cells
            GroupBoxCellArea.Controls.Remove(cell)
        Next
        For i = 0 To NumOfCells - 1
            Cells(i) = New PA900ScreenCell()
            ' Every cell starts as a normal cell, and the header, bottom and right-edge cases
            ' below then override that type.
            Cells(i).CellType = PA900ScreenCell.CellTypes.NormalCell
            Cells(i).CellNumber = i
            If i = 0 Then
                Cells(i).Location = New Point(25, 25)
                Cells(i).Width = 600
                Cells(i).Height = 40
                Cells(i).CellType = PA900ScreenCell.CellTypes.HeaderCell
                Cells(i).Column = 0
                Cells(i).Row = 0
            End If
            ' (i - 1) Mod 4 picks the column, and the case lists stop at 55, so they cover cells 1
            ' to 56. Cell 0 gives -1, matches no case and keeps its header placement.
            Select Case i - 1
                Case 0, 4, 8, 12, 16, 20, 24, 28, 32, 36, 40, 44, 48, 52
                    Cells(i).Column = 0
                    If i = 1 Then
                        Cells(i).Location = New Point(25, 65)
                    Else
                        ' Cells(i - 4) is the cell directly above in the same column, so this
                        ' depends on the loop running in ascending order and placing that cell
                        ' first.
                        Cells(i).Location = New Point(25, Cells(i - 4).Location.Y + 25)
                    End If
                    ' Cells 53, 54 and 55 make up the bottom row of columns 0 to 2. Column 3 is
                    ' handled below: it always becomes RightCell, so cell 56 is marked as a right
                    ' cell, not a bottom cell.
                    If i = 53 Then
                        Cells(i).CellType = PA900ScreenCell.CellTypes.BottomCell
                    End If
                Case 1, 5, 9, 13, 17, 21, 25, 29, 33, 37, 41, 45, 49, 53
                    Cells(i).Column = 1
                    If i = 2 Then
                        Cells(i).Location = New Point(175, 65)
                    Else
                        Cells(i).Location = New Point(175, Cells(i - 4).Location.Y + 25)
                    End If
                    If i = 54 Then
                        Cells(i).CellType = PA900ScreenCell.CellTypes.BottomCell
                    End If
                Case 2, 6, 10, 14, 18, 22, 26, 30, 34, 38, 42, 46, 50, 54
                    Cells(i).Column = 2
                    If i = 3 Then
                        Cells(i).Location = New Point(325, 65)
                    Else
                        Cells(i).Location = New Point(325, Cells(i - 4).Location.Y + 25)
                    End If
                    If i = 55 Then
                        Cells(i).CellType = PA900ScreenCell.CellTypes.BottomCell
                    End If
                Case 3, 7, 11, 15, 19, 23, 27, 31, 35, 39, 43, 47, 51, 55
                    Cells(i).Column = 3
                    If i = 4 Then
                        Cells(i).Location = New Point(475, 65)
                    Else
                        Cells(i).Location = New Point(475, Cells(i - 4).Location.Y + 25)
                    End If
                    Cells(i).CellType = PA900ScreenCell.CellTypes.RightCell
            End Select
            ' The nested tests work out the row as i divided by 4, rounded up, and stop at 14. For
            ' example, cell 5 gets row 2, cell 52 gets row 13 and cell 56 gets row 14. Cell 0
            ' keeps the row 0 set above.
            If i > 0 Then
                Cells(i).Row = 1
                If i > 4 Then
                    Cells(i).Row = 2
                    If i > 8 Then
                        Cells(i).Row = 3
                        If i > 12 Then
                            Cells(i).Row = 4
                            If i > 16 Then
                                Cells(i).Row = 5
                                If i > 20 Then
                                    Cells(i).Row = 6
                                    If i > 24 Then
                                        Cells(i).Row = 7
                                        If i > 28 Then
                                            Cells(i).Row = 8
                                            If i > 32 Then
                                                Cells(i).Row = 9
                                                If i > 36 Then
                                                    Cells(i).Row = 10
                                                    If i > 40 Then
                                                        Cells(i).Row = 11
                                                        If i > 44 Then
                                                            Cells(i).Row = 12
                                                            If i > 48 Then
                                                                Cells(i).Row = 13
                                                                If i > 52 Then
                                                                    Cells(i).Row = 14
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            ' Each new cell is added to the group box only after its position and type are set.
            GroupBoxCellArea.Controls.Add(Cells(i))
        Next
    End Sub
    ''' <summary>
    ''' The Data/Text choice sets the branch: Data goes on to the Field1 page, while Text goes
    ''' straight to text entry with the cursor already in the text box.
    ''' </summary>
    Private Sub ButtonDataTextNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonDataTextNext.Click
        If RadioButtonDataTextData.Checked Then
            HolderCell.ContainedObject.DataType = DataTypeObject.DataTypes.Data
            GroupBoxField1.BringToFront()
        ElseIf RadioButtonDataTextText.Checked Then
            HolderCell.ContainedObject.DataType = DataTypeObject.DataTypes.Text
            GroupBoxTextEntry.BringToFront()
            TextBoxTextEntry.Focus()
        Else
            MsgBox("Please make a selection.")
        End If
    End Sub
    ''' <summary>
    ''' Clears the screen: the wizard controls are reset and it returns to its first page. The
    ''' current grid is then replaced with a new empty one.
    ''' </summary>
    Private Sub ButtonClearScreen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonClearScreen.Click
        resetAllControls()
        GroupBoxTextSize.BringToFront()
        GroupBoxGetStarted.Visible = True
        ' The snapshot is taken before NewCells replaces the grid, so the cleared layout can be
        ' undone. Clearing the redo list and disabling Redo stops old redo entries from being
        ' applied after this change.
        SaveToUndo()
        RedoList.Clear()
        ButtonRedo.Enabled = False
        NewCells()
    End Sub
    ''' <summary>
    ''' Copying the dialog's CustomColors back keeps any custom colours the user picked for the
    ''' next time the dialog opens.
    ''' </summary>
    Private Sub ButtonChangeColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonChangeColor.Click
        Dim cd As New ColorDialog With {
            .CustomColors = CustomColors
        }
        If cd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            LabelTextColor.ForeColor = cd.Color
            CustomColors = cd.CustomColors
            ' Only cells that are activated and already initialized take the new colour; the
            ' chosen colour also stays on LabelTextColor, where the colour page's Next button
            ' reads it into HolderCell.
            For Each cell In Cells
                If cell.isActivated Then
                    If cell.ContainedObject.isInitialized Then
                        ' SaveToUndo is called inside the loop, so it runs once for each
                        ' recoloured cell, not once per click.
                        SaveToUndo()
                        cell.ContainedObject.Color = cd.Color
                        cell.CheckObject()
                    End If
                End If
            Next
        End If
    End Sub
    Private Sub ButtonTextEntryPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonTextEntryPrevious.Click
        ' Back from text entry goes to the units page for data cells, matching the forward path,
        ' and to the data/text choice for text cells.
        If HolderCell.ContainedObject.DataType = DataTypeObject.DataTypes.Data Then
            GroupBoxMeasUnits.BringToFront()
        Else
            GroupBoxDataText.BringToFront()
        End If
    End Sub
    ''' <summary>
    ''' Copies everything gathered in HolderCell and holderDef into each activated cell, marks each
    ''' one initialized, deactivates it and turns its background black.
    ''' </summary>
    Private Sub ButtonTextEntryUpdateCell_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonTextEntryCreateCell.Click
        ' A single undo snapshot is taken before any cell is changed, so one undo reverts every
        ' cell changed by this click.
        SaveToUndo()
        For Each cell In Cells
            If cell.isActivated Then
                HolderCell.ContainedObject.Text = TextBoxTextEntry.Text
                cell.ContainedObject.Color = HolderCell.ContainedObject.Color
                cell.ContainedObject.DataType = HolderCell.ContainedObject.DataType
                ' For data cells, ReadData is made by joining the non-empty Field values with ":".
                ' For example, Field1 "A", Field2 "B1", an empty Field3 and Field4 "C" give
                ' "A:B1:C", since an empty field adds neither text nor a separator.
                If cell.ContainedObject.DataType = DataTypeObject.DataTypes.Data Then
                    If Not String.IsNullOrEmpty(holderDef.Field1) Then
                        cell.ContainedObject.ReadData = holderDef.Field1
                    End If
                    If Not String.IsNullOrEmpty(holderDef.Field2) Then
                        cell.ContainedObject.ReadData &= ":" & holderDef.Field2
                    End If
                    If Not String.IsNullOrEmpty(holderDef.Field3) Then
                        cell.ContainedObject.ReadData &= ":" & holderDef.Field3
                    End If
                    If Not String.IsNullOrEmpty(holderDef.Field4) Then
                        cell.ContainedObject.ReadData &= ":" & holderDef.Field4
                    End If
                    If Not String.IsNullOrEmpty(holderDef.Field5) Then
                        cell.ContainedObject.ReadData &= ":" & holderDef.Field5
                    End If
                End If
                cell.ContainedObject.Text = HolderCell.ContainedObject.Text
                cell.ContainedObject.ObjectSize = HolderCell.ContainedObject.ObjectSize
                cell.ContainedObject.ShowUnits = HolderCell.ContainedObject.ShowUnits
                cell.ContainedObject.TextJustification = HolderCell.ContainedObject.TextJustification
                ' Marking the cell initialized lets the colour button recolour it later.
                ' CheckObject is then called on each cell after its contained object is fully set.
                cell.ContainedObject.isInitialized = True
                cell.CheckObject()
                ' Deactivating each cell stops a later create or recolour from changing it again
                ' unless it is selected again.
                cell.isActivated = False
                cell.BackColor = Color.Black
            End If
        Next
        ' The controls are reset once every active cell has taken them.
        resetAllControls()
        GroupBoxTextSize.BringToFront()
        GroupBoxGetStarted.Visible = True
    End Sub
    ''' <summary>
    ''' Back from the colour page returns to the justification page, the step before it.
    ''' </summary>
    Private Sub ButtonTextColorPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonTextColorPrevious.Click
        GroupBoxTextJustification.BringToFront()
    End Sub
    ''' <summary>
    ''' The colour shown on LabelTextColor is only copied into HolderCell when the user moves
    ''' forward.
    ''' </summary>
    Private Sub ButtonTextColorNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonTextColorNext.Click
        HolderCell.ContainedObject.Color = LabelTextColor.ForeColor
        GroupBoxDataText.BringToFront()
    End Sub
    Private Sub ButtonTextSizeNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonTextSizeNext.Click
        ' Select Case True runs the first case whose radio button is checked, and if none is
        ' checked the wizard stays on this page and shows a message.
        Select Case True
            Case RadioButtonTextSizeSml.Checked
                HolderCell.ContainedObject.ObjectSize = DataTypeObject.Size.Sml
                GroupBoxTextJustification.BringToFront()
            Case RadioButtonTextSizeMedSml.Checked
                HolderCell.ContainedObject.ObjectSize = DataTypeObject.Size.MedSml
                GroupBoxTextJustification.BringToFront()
            Case RadioButtonTextSizeMedLg.Checked
                HolderCell.ContainedObject.ObjectSize = DataTypeObject.Size.MedLg
                GroupBoxTextJustification.BringToFront()
            Case RadioButtonTextSizeLg.Checked
                HolderCell.ContainedObject.ObjectSize = DataTypeObject.Size.Lg
                GroupBoxTextJustification.BringToFront()
            Case Else
                MessageBox.Show("Please make a selection.")
        End Select
    End Sub
    ''' <summary>
    ''' Back from Field1 returns to the data/text choice.
    ''' </summary>
    Private Sub ButtonField1Prev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonField1Prev.Click
        GroupBoxDataText.BringToFront()
    End Sub
    ''' <summary>
    ''' Whichever Field1 radio button is checked, its caption is stored as Field1 and UpdateDataDef
    ''' is called before moving on to Field2.
    ''' </summary>
    Private Sub ButtonField1Next_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonField1Next.Click
        Select Case True
            Case RadioButtonField1Sel1.Checked
                holderDef.Field1 = RadioButtonField1Sel1.Text
                UpdateDataDef()
                GroupBoxField2.BringToFront()
            Case RadioButtonField1Sel2.Checked
                holderDef.Field1 = RadioButtonField1Sel2.Text
                UpdateDataDef()
                GroupBoxField2.BringToFront()
            Case RadioButtonField1Sel3.Checked
                holderDef.Field1 = RadioButtonField1Sel3.Text
                UpdateDataDef()
                GroupBoxField2.BringToFront()
            Case RadioButtonField1Sel4.Checked
                holderDef.Field1 = RadioButtonField1Sel4.Text
                UpdateDataDef()
                GroupBoxField2.BringToFront()
            Case RadioButtonField1Sel5.Checked
                holderDef.Field1 = RadioButtonField1Sel5.Text
                UpdateDataDef()
                GroupBoxField2.BringToFront()
            Case RadioButtonField1Sel6.Checked
                holderDef.Field1 = RadioButtonField1Sel6.Text
                UpdateDataDef()
                GroupBoxField2.BringToFront()
            Case RadioButtonField1Sel7.Checked
                holderDef.Field1 = RadioButtonField1Sel7.Text
                UpdateDataDef()
                GroupBoxField2.BringToFront()
            Case RadioButtonField1Sel8.Checked
                holderDef.Field1 = RadioButtonField1Sel8.Text
                UpdateDataDef()
                GroupBoxField2.BringToFront()
            Case RadioButtonField1Sel9.Checked
                holderDef.Field1 = RadioButtonField1Sel9.Text
                UpdateDataDef()
                GroupBoxField2.BringToFront()
            Case RadioButtonField1Sel10.Checked
                holderDef.Field1 = RadioButtonField1Sel10.Text
                UpdateDataDef()
                GroupBoxField2.BringToFront()
            Case RadioButtonField1Sel11.Checked
                holderDef.Field1 = RadioButtonField1Sel11.Text
                UpdateDataDef()
                GroupBoxField2.BringToFront()
            Case RadioButtonField1Sel12.Checked
                holderDef.Field1 = RadioButtonField1Sel12.Text
                UpdateDataDef()
                GroupBoxField2.BringToFront()
            Case RadioButtonField1Sel13.Checked
                holderDef.Field1 = RadioButtonField1Sel13.Text
                UpdateDataDef()
                GroupBoxField2.BringToFront()
            Case RadioButtonField1Sel14.Checked
                holderDef.Field1 = RadioButtonField1Sel14.Text
                UpdateDataDef()
                GroupBoxField2.BringToFront()
            Case RadioButtonField1Sel15.Checked
                holderDef.Field1 = RadioButtonField1Sel15.Text
                UpdateDataDef()
                GroupBoxField2.BringToFront()
            Case RadioButtonField1Sel16.Checked
                holderDef.Field1 = RadioButtonField1Sel16.Text
                UpdateDataDef()
                GroupBoxField2.BringToFront()
            Case RadioButtonField1Sel17.Checked
                holderDef.Field1 = RadioButtonField1Sel17.Text
                UpdateDataDef()
                GroupBoxField2.BringToFront()
            Case RadioButtonField1Sel18.Checked
                holderDef.Field1 = RadioButtonField1Sel18.Text
                UpdateDataDef()
                GroupBoxField2.BringToFront()
            Case RadioButtonField1Sel19.Checked
                holderDef.Field1 = RadioButtonField1Sel19.Text
                UpdateDataDef()
                GroupBoxField2.BringToFront()
            Case Else
                MessageBox.Show("Please make a selection.")
        End Select
    End Sub
    Private Sub ButtonField2Prev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonField2Prev.Click
        GroupBoxField1.BringToFront()
    End Sub
    ''' <summary>
    ''' Field2 choices branch: the first one skips the Field3 page and goes straight to Field4, the
    ''' next four go to Field3, and NONE goes straight to the units page.
    ''' </summary>
    Private Sub ButtonField2Next_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonField2Next.Click
        Select Case True
            Case RadioButtonField2Sel1.Checked
                ' The stored value is the radio button's caption with the channel spinner's value
                ' added after it. Field3 is cleared because its page is skipped on this path.
                holderDef.Field2 = RadioButtonField2Sel1.Text & NumericUpDownField2CH.Value.ToString
                holderDef.Field3 = ""
                UpdateDataDef()
                GroupBoxField4.BringToFront()
            Case RadioButtonField2Sel2.Checked
                ' Here too the spinner value is added after the caption, but this path then goes
                ' on to the Field3 page.
                holderDef.Field2 = RadioButtonField2Sel2.Text & NumericUpDownField2A.Value.ToString
                UpdateDataDef()
                GroupBoxField3.BringToFront()
            Case RadioButtonField2Sel3.Checked
                holderDef.Field2 = RadioButtonField2Sel3.Text
                UpdateDataDef()
                GroupBoxField3.BringToFront()
            Case RadioButtonField2Sel4.Checked
                holderDef.Field2 = RadioButtonField2Sel4.Text
                UpdateDataDef()
                GroupBoxField3.BringToFront()
            Case RadioButtonField2Sel5.Checked
                holderDef.Field2 = RadioButtonField2Sel5.Text
                UpdateDataDef()
                GroupBoxField3.BringToFront()
            ' No Field2 means the Field3 and Field4 pages are skipped and the wizard goes straight
            ' to the measurement units page, so their old values are cleared too.
            Case RadioButtonField2NONE.Checked
                holderDef.Field2 = ""
                holderDef.Field3 = ""
                holderDef.Field4 = ""
                holderDef.Field5 = ""
                UpdateDataDef()
                GroupBoxMeasUnits.BringToFront()
            Case Else
                MessageBox.Show("Please make a selection.")
        End Select
        ' PreviousGroupBox is set on every path, including when nothing was selected and the page
        ' stays where it is.
        PreviousGroupBox = GroupBoxField2
    End Sub
End Class
