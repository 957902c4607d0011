Imports System.IO
Imports PA900_Screen_Editor

''' <summary>One test for each of the editor's jobs, used through the main window.</summary>
Public Class EditorJobTests

    ''' <summary>
    ''' The wizard's first pages for a clicked cell: size Sml, the given justification, the colour
    ''' as it is, then Data or Text (kind).
    ''' </summary>
    Friend Shared Sub BeginWizard(main As Form1, index As Integer, justification As RadioButton, kind As RadioButton)
        ' Steps through the wizard pages in order, pressing each page's Next after its choice; the
        ' colour page's Next is pressed with no choice, which keeps the default colour, Gold in
        ' the checks below.
        Click(main.Cells(index))
        Choose(main.RadioButtonTextSizeSml)
        main.ButtonTextSizeNext.PerformClick()
        Choose(justification)
        main.ButtonTextJustificationNext.PerformClick()
        main.ButtonTextColorNext.PerformClick()
        Choose(kind)
        main.ButtonDataTextNext.PerformClick()
    End Sub

    ''' <summary>Makes a left-justified text cell with the wizard.</summary>
    Friend Shared Sub MakeTextCell(main As Form1, index As Integer, text As String)
        BeginWizard(main, index, main.RadioButtonTextJustificationLeft, main.RadioButtonDataTextText)
        main.TextBoxTextEntry.Text = text
        main.ButtonTextEntryCreateCell.PerformClick()
    End Sub

    ''' <summary>
    ''' Writes the lines to a temporary file, presses Load with the open dialog answered by that
    ''' path, then deletes the file; the form is returned so a test can load and assert in one
    ''' expression.
    ''' </summary>
    Friend Shared Function Loaded(main As Form1, ParamArray lines As String()) As Form1
        Dim path As String = IO.Path.GetTempFileName()
        File.WriteAllLines(path, lines)
        Answering(Sub() main.ButtonLoad.PerformClick(), FileName(path, "Open"))
        File.Delete(path)
        Return main
    End Function

    <Fact>
    Sub Start_OpensTheCustomScreenWithTheSavedCommunicationSettings()
        ' The first start gives settings to change; the second, with keepSettings, must read back
        ' the values set here, where ConnectionType 1 is ENET and the GPIB address string "7"
        ' becomes the number 7.
        StartProgram()
        PA900_Screen_Editor.My.MySettings.Default.ConnectionType = 1
        PA900_Screen_Editor.My.MySettings.Default.ENET_Address = "127.0.0.1"
        PA900_Screen_Editor.My.MySettings.Default.GPIB_Address = "7"
        Dim main As Form1 = StartProgram(keepSettings:=True)

        Assert.True(main.Visible)
        ' 57 cells are the header plus a grid of 4 columns by 14 rows.
        Assert.Equal(57, main.GroupBoxCellArea.Controls.OfType(Of PA900ScreenCell)().Count())
        Assert.Equal(PA900ScreenCell.CellTypes.HeaderCell, main.Cells(0).CellType)
        Assert.Equal(New Rectangle(25, 25, 600, 40), main.Cells(0).Bounds)
        For i As Integer = 1 To 56
            ' Cell i sits at column (i-1) Mod 4 and row (i-1)\4 + 1, spaced 150 by 25 pixels below
            ' the 40-pixel header; cell 6, for instance, gives column 1, row 2 and location (175,
            ' 90).
            Assert.Equal(New Point(25 + 150 * ((i - 1) Mod 4), 65 + 25 * ((i - 1) \ 4)), main.Cells(i).Location)
            Assert.Equal((i - 1) \ 4 + 1, main.Cells(i).Row)
            Assert.Equal((i - 1) Mod 4, main.Cells(i).Column)
        Next
        Assert.Equal(Form1.ConnectionTypes.ENET, main.ConnectionType)
        Assert.Equal("127.0.0.1", main.enet_address)
        Assert.Equal(7, main.gpib_address)
    End Sub

    <Fact>
    Sub Wizard_CreatesATextCell()
        Dim main As Form1 = StartProgram()
        BeginWizard(main, 6, main.RadioButtonTextJustificationCenter, main.RadioButtonDataTextText)
        main.TextBoxTextEntry.Text = "Hi!"
        main.ButtonTextEntryCreateCell.PerformClick()

        Dim cell As PA900ScreenCell = main.Cells(6)
        Assert.True(cell.ContainedObject.isInitialized)
        Assert.Equal(DataTypeObject.DataTypes.Text, cell.ContainedObject.DataType)
        Assert.Equal("Hi!", cell.ContainedObject.Text)
        Assert.Equal(Color.Gold.ToArgb(), cell.ContainedObject.Color.ToArgb())
        ' The label shows the stored "!" as "Ω", while the contained object keeps the typed text.
        Assert.Equal("HiΩ", cell.CellText.Text)
        Assert.Equal(Color.Gold.ToArgb(), cell.CellText.ForeColor.ToArgb())
        ' The label fits its text and stands in the middle of the cell.
        Assert.InRange(cell.CellText.Width, 1, 149)
        ' 75 is half of the 150-pixel cell width, and the label's midpoint may lie up to 5 pixels
        ' either side of it.
        Assert.InRange(cell.CellText.Left + cell.CellText.Width \ 2, 70, 80)
        Assert.False(cell.isActivated)
        ' Creating the cell leaves it unselected and fills no other cell.
        Assert.Equal(0, main.Cells.Where(Function(c) c IsNot cell AndAlso c.ContainedObject.isInitialized).Count())
    End Sub

    <Fact>
    Sub Wizard_CreatesADataCellWithItsDataPath()
        Dim main As Form1 = StartProgram()
        BeginWizard(main, 9, main.RadioButtonTextJustificationLeft, main.RadioButtonDataTextData)
        ' Each page adds one part of the path checked below: RadioButtonField1Sel4 gives VOLTS,
        ' Field2 with CH at 1 gives CH1, Field4 with H at 3 gives H3, and Field5's end value 7
        ' gives the last part.
        Choose(main.RadioButtonField1Sel4)
        main.ButtonField1Next.PerformClick()
        Choose(main.RadioButtonField2Sel1)
        main.NumericUpDownField2CH.Value = 1
        main.ButtonField2Next.PerformClick()
        Choose(main.RadioButtonField4Sel13)
        main.NumericUpDownField4H.Value = 3
        main.ButtonField4Next.PerformClick()
        main.NumericUpDownField5EndH.Value = 7
        main.ButtonField5Next.PerformClick()
        Choose(main.RadioButtonShowMeasUnits)
        main.ButtonMeasUnitsNext.PerformClick()
        main.TextBoxTextEntry.Text = "Volts"
        main.ButtonTextEntryCreateCell.PerformClick()

        Dim made As DataTypeObject = main.Cells(9).ContainedObject
        Assert.True(made.isInitialized)
        Assert.Equal(DataTypeObject.DataTypes.Data, made.DataType)
        Assert.Equal("VOLTS:CH1:H3:7", made.ReadData)
        Assert.Equal(1, made.ShowUnits)
        ' With units shown, the label puts the entered units text before the path.
        Assert.Equal("Volts VOLTS:CH1:H3:7", main.Cells(9).CellText.Text)
    End Sub

    <Fact>
    Sub ClickingACell_LoadsItAndChangesApplyAtOnce()
        Dim main As Form1 = StartProgram()
        MakeTextCell(main, 6, "Edit me")
        ' Clicking a filled cell loads its settings back into the wizard and turns the create
        ' button into an update button.
        Click(main.Cells(6))
        Assert.Equal("Update Cell", main.ButtonTextEntryCreateCell.Text)
        Assert.True(main.RadioButtonTextSizeSml.Checked)
        Assert.True(main.RadioButtonTextJustificationLeft.Checked)
        Assert.True(main.RadioButtonDataTextText.Checked)
        Assert.Equal("Edit me", main.TextBoxTextEntry.Text)

        ' No button is pressed after these changes; the asserts below show each change already
        ' applied to the cell.
        Choose(main.RadioButtonTextSizeMedSml)
        Choose(main.RadioButtonTextJustificationRight)
        main.TextBoxTextEntry.Text = "Edited"

        Dim cell As PA900ScreenCell = main.Cells(6)
        Assert.Equal(DataTypeObject.Size.MedSml, cell.ContainedObject.ObjectSize)
        ' MedSml spans two 150-pixel columns, hence 300 by 25; with right justification the
        ' label's right edge meets the cell's at 300.
        Assert.Equal(New Size(300, 25), cell.Size)
        Assert.Equal(DataTypeObject.Justification.Right, cell.ContainedObject.TextJustification)
        Assert.Equal(300, cell.CellText.Right)
        Assert.Equal("Edited", cell.ContainedObject.Text)
        Assert.Equal("Edited", cell.CellText.Text)
    End Sub

    <Fact>
    Sub ChangeColor_GivesTheSelectedCellTheChosenColour()
        Dim main As Form1 = StartProgram()
        MakeTextCell(main, 6, "Colour")
        Click(main.Cells(6))
        Dim picked As Color
        ' PickColor answers the colour dialog and hands back the colour it chose, which the
        ' asserts compare with the cell, its label and the colour sample label.
        Answering(Sub() main.ButtonChangeColor.PerformClick(), PickColor(Sub(c) picked = c))

        ' Gold is the wizard's colour for new cells, so a different pick shows that the change
        ' took place.
        Assert.NotEqual(Color.Gold.ToArgb(), picked.ToArgb())
        Assert.Equal(picked.ToArgb(), main.Cells(6).ContainedObject.Color.ToArgb())
        Assert.Equal(picked.ToArgb(), main.Cells(6).CellText.ForeColor.ToArgb())
        Assert.Equal(picked.ToArgb(), main.LabelTextColor.ForeColor.ToArgb())
    End Sub

    <Fact>
    Sub ArrowKeys_MoveTheSelection()
        Dim main As Form1 = StartProgram()
        Click(main.Cells(6))
        ' Gives the selected cell numbers, so each step can check that exactly one cell is active.
        Dim selected As Func(Of Integer()) = Function() main.Cells.Where(Function(c) c.isActivated).Select(Function(c) c.CellNumber).ToArray()

        ' Rows hold 4 cells, so Down adds 4, Up subtracts 4, and Left and Right move by one: 6,
        ' 10, 11, 7, 6.
        Press(main, Keys.Down)
        Assert.Equal({10}, selected())
        Press(main, Keys.Right)
        Assert.Equal({11}, selected())
        Press(main, Keys.Up)
        Assert.Equal({7}, selected())
        Press(main, Keys.Left)
        Assert.Equal({6}, selected())
        ' From cell 6, one Up reaches 2 in the first row and the next Up reaches the header, cell
        ' 0.
        Press(main, Keys.Up)
        Press(main, Keys.Up)
        Assert.Equal({0}, selected())
    End Sub

    <Fact>
    Sub CopyCutAndPaste_AskBeforeOverwriting()
        Dim main As Form1 = StartProgram()
        MakeTextCell(main, 6, "First")
        MakeTextCell(main, 9, "Second")

        Click(main.Cells(6))
        main.ButtonCellOptionsCopy.PerformClick()
        Click(main.Cells(13))
        ' Pasting into an empty cell shows no message, and copying leaves the source filled.
        Assert.Empty(Answering(Sub() main.ButtonCellOptionsPaste.PerformClick()))
        Assert.Equal("First", main.Cells(13).ContainedObject.Text)
        Assert.Equal("First", main.Cells(6).ContainedObject.Text)

        Click(main.Cells(9))
        ' Ctrl+X empties the source at once; pasting onto the now filled cell 13 asks for
        ' confirmation, answered with OK.
        Press(main, Keys.Control Or Keys.X)
        Assert.False(main.Cells(9).ContainedObject.isInitialized)
        Click(main.Cells(13))
        Dim said As List(Of String) = Answering(Sub() Press(main, Keys.Control Or Keys.V), Button("OK"))
        Assert.Equal({"Are you sure you want to replace the contents of the destinations cell(s)?"}, said)
        Assert.Equal("Second", main.Cells(13).ContainedObject.Text)

        Click(main.Cells(6))
        Press(main, Keys.Control Or Keys.C)
        Click(main.Cells(17))
        ' Cell 17 is empty, so no answer is supplied for this paste.
        Press(main, Keys.Control Or Keys.V)
        Assert.Equal("First", main.Cells(17).ContainedObject.Text)
    End Sub

    <Fact>
    Sub Delete_EmptiesTheSelectedCell()
        Dim main As Form1 = StartProgram()
        MakeTextCell(main, 6, "One")
        MakeTextCell(main, 9, "Two")
        Click(main.Cells(6))
        ' Both ways of deleting are checked: the button for cell 6 and the Delete key for cell 9,
        ' whose label also goes blank.
        main.ButtonCellOptionsDelete.PerformClick()
        Click(main.Cells(9))
        Press(main, Keys.Delete)

        Assert.False(main.Cells(6).ContainedObject.isInitialized)
        Assert.False(main.Cells(9).ContainedObject.isInitialized)
        Assert.Equal("", main.Cells(9).CellText.Text)
    End Sub

    <Fact>
    Sub UndoAndRedo_StepThroughTheChanges()
        Dim main As Form1 = StartProgram()
        MakeTextCell(main, 6, "Undo me")
        ' With a single change in history, undoing it disables Undo; Ctrl+Y and Ctrl+Z repeat the
        ' redo and undo, and redoing the last undone step disables Redo.
        main.ButtonUndo.PerformClick()
        Assert.False(main.Cells(6).ContainedObject.isInitialized)
        Assert.False(main.ButtonUndo.Enabled)
        Press(main, Keys.Control Or Keys.Y)
        Assert.Equal("Undo me", main.Cells(6).ContainedObject.Text)
        Assert.Equal("Undo me", main.Cells(6).CellText.Text)
        Press(main, Keys.Control Or Keys.Z)
        Assert.False(main.Cells(6).ContainedObject.isInitialized)
        main.ButtonRedo.PerformClick()
        Assert.True(main.Cells(6).ContainedObject.isInitialized)
        Assert.False(main.ButtonRedo.Enabled)
    End Sub

    ''' <summary>Drags a cell with the pointer from one cell to another.</summary>
    Friend Shared Function Drag(from As PA900ScreenCell, onto As PA900ScreenCell, ParamArray answers As Action(Of Form)()) As List(Of String)
        ' The default first moves are 3 and then 6 pixels right of the press, a slow start unlike
        ' the single 12-pixel move used below.
        Return Drag({3, 6}, from, onto, answers)
    End Function

    ''' <summary>A drag whose first moves go the given pixels to the right of the press.</summary>
    Friend Shared Function Drag(moves As Integer(), from As PA900ScreenCell, onto As PA900ScreenCell, ParamArray answers As Action(Of Form)()) As List(Of String)
        Return Answering(Sub()
                             ' The press lands 10 by 12 pixels inside the source cell, and every
                             ' point of the gesture is given in screen coordinates.
                             Dim start As Point = from.PointToScreen(New Point(10, 12))
                             Dim gesture As New List(Of String) From {"mousemove", start.X & " " & start.Y, "mousedown 1", "sleep 0.2"}
                             For Each move As Integer In moves
                                 gesture.AddRange({"mousemove", start.X + move & " " & start.Y, "sleep 0.3"})
                             Next
                             ' After the first moves, the pointer goes to 60 and then 62 pixels
                             ' inside the target cell before the button is released, with pauses
                             ' between steps.
                             gesture.AddRange({"sleep 0.2", "mousemove", ScreenPoint(onto, 60, 12), "sleep 0.3",
                                               "mousemove", ScreenPoint(onto, 62, 12), "sleep 0.5", "mouseup 1"})
                             Pointer(gesture.ToArray())
                             Pump(500)
                         End Sub, answers)
    End Function

    <Fact>
    Sub Drag_MovesACellToAFreePlace()
        Dim main As Form1 = StartProgram()
        MakeTextCell(main, 6, "Moving")
        ' No message is shown for a move onto an empty cell.
        Assert.Empty(Drag(main.Cells(6), main.Cells(24)))
        Pump(200)

        ' A drag moves rather than copies: the source empties, the target is selected and the move
        ' can be undone.
        Assert.False(main.Cells(6).ContainedObject.isInitialized)
        Assert.Equal("Moving", main.Cells(24).ContainedObject.Text)
        Assert.True(main.Cells(24).isActivated)
        Assert.True(main.ButtonUndo.Enabled)

        ' A quick hand's first move is already past 7 pixels.
        Assert.Empty(Drag({12}, main.Cells(24), main.Cells(30)))
        Pump(200)
        Assert.Equal("Moving", main.Cells(30).ContainedObject.Text)
    End Sub

    <Fact>
    Sub ClearScreen_EmptiesEveryCell()
        Dim main As Form1 = StartProgram()
        MakeTextCell(main, 0, "Header")
        MakeTextCell(main, 6, "Cell")
        main.ButtonClearScreen.PerformClick()

        ' Clearing empties the cells but keeps all 57 controls, and shows the getting-started box
        ' again.
        Assert.All(main.Cells, Sub(c) Assert.False(c.ContainedObject.isInitialized))
        Assert.Equal(57, main.GroupBoxCellArea.Controls.OfType(Of PA900ScreenCell)().Count())
        Assert.True(main.GroupBoxGetStarted.Visible)
    End Sub

    <Fact>
    Sub Save_WritesOneCsvLinePerFilledCell()
        ' Each line holds C, row, column, size, justification, R:G:B colour, data path, units and
        ' text; row 0, column 0 is the header.
        Dim main As Form1 = Loaded(StartProgram(), "C,0,0,2,1,255:0:0,,0,Title", "C,3,2,1,0,0:128:255,AMPS:CH2,1,Amps")
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".CSV")
        Answering(Sub() main.ButtonSave.PerformClick(), FileName(path, "Save"))

        ' Saving the loaded screen must give back the same lines in the same order.
        Assert.Equal({"C,0,0,2,1,255:0:0,,0,Title", "C,3,2,1,0,0:128:255,AMPS:CH2,1,Amps"}, File.ReadAllLines(path))
        File.Delete(path)
    End Sub

    <Fact>
    Sub Load_RebuildsTheScreenFromACsvFile()
        Dim main As Form1 = StartProgram()
        MakeTextCell(main, 20, "Replaced")
        ' Row 2, column 1 is cell (2-1)*4+1+1 = 6, and row 5, column 3 is cell 20; size 2 gives
        ' MedSml and justification 2 gives Right.
        Loaded(main, "C,2,1,2,2,0:255:0,,0,Wide", "C,5,3,1,0,255:255:255,FREQ,0,Freq")

        Dim wide As PA900ScreenCell = main.Cells(6)
        Assert.Equal("Wide", wide.ContainedObject.Text)
        Assert.Equal(DataTypeObject.DataTypes.Text, wide.ContainedObject.DataType)
        Assert.Equal(DataTypeObject.Size.MedSml, wide.ContainedObject.ObjectSize)
        Assert.Equal(DataTypeObject.Justification.Right, wide.ContainedObject.TextJustification)
        Assert.Equal(Color.FromArgb(0, 255, 0).ToArgb(), wide.ContainedObject.Color.ToArgb())
        Assert.Equal(New Size(300, 25), wide.Size)
        Dim data As DataTypeObject = main.Cells(20).ContainedObject
        Assert.Equal(DataTypeObject.DataTypes.Data, data.DataType)
        Assert.Equal("FREQ", data.ReadData)
        Assert.Equal("Freq", data.Text)
        ' Cell 20 held text made before the load; now it holds the file's data cell, and only the
        ' two loaded cells are filled.
        Assert.Equal(2, main.Cells.Where(Function(c) c.ContainedObject.isInitialized).Count())
    End Sub

    <Fact>
    Sub CommunicationsOptions_OkKeepsTheChoiceAndCancelDropsIt()
        Dim main As Form1 = StartProgram()
        main.ButtonCommsOptions.PerformClick()
        Dim options As PA900_Communications = Application.OpenForms.OfType(Of PA900_Communications)().Single()
        ' The main window stays disabled while the options dialog is open.
        Assert.False(main.Enabled)
        options.EnetRadioButton.Checked = True
        options.EnetIPAddrBox.Text = "127.0.0.1"
        options.ButtonOK.PerformClick()
        Pump(50)
        Assert.True(main.Enabled)
        Assert.Equal(Form1.ConnectionTypes.ENET, main.ConnectionType)
        Assert.Equal("127.0.0.1", main.enet_address)

        main.ButtonCommsOptions.PerformClick()
        options = Application.OpenForms.OfType(Of PA900_Communications)().Single()
        ' Reopening the dialog shows the choices kept by OK.
        Assert.True(options.EnetRadioButton.Checked)
        Assert.Equal("127.0.0.1", options.EnetIPAddrBox.Text)
        options.GPIBRadioButton.Checked = True
        options.GPIBAddrBox.Value = 9
        options.ButtonCancel.PerformClick()
        Pump(50)
        Assert.Equal(Form1.ConnectionTypes.ENET, main.ConnectionType)

        ' A new start reads the settings saved by OK; the cancelled GPIB address 9 is not among
        ' them, so the default 1 remains.
        Dim later As Form1 = StartProgram(keepSettings:=True)
        Assert.Equal(Form1.ConnectionTypes.ENET, later.ConnectionType)
        Assert.Equal("127.0.0.1", later.enet_address)
        Assert.Equal(1, later.gpib_address)
    End Sub

    <Fact>
    Sub Settings_SavedAtExit_AreReadBackByTheNextStart()
        ' A new settings object reads ConnectionType 0, and only ENET_Address is assigned before
        ' saving.
        Dim run As New PA900_Screen_Editor.My.MySettings()
        Assert.Equal(0, run.ConnectionType)
        run.ENET_Address = "127.0.0.1"
        run.Save()

        ' The next start must read the assigned value and also GPIB_Address and RS232_Baud, which
        ' were never assigned; the SettingsSaving handler in My/Settings.vb assigns every loaded
        ' value before each save.
        Dim nextStart As New PA900_Screen_Editor.My.MySettings()
        Try
            Assert.Equal("127.0.0.1", nextStart.ENET_Address)
            Assert.Equal("1", nextStart.GPIB_Address)
            Assert.Equal(115200, nextStart.RS232_Baud)
        Finally
            ' Reset puts the stored settings back to their defaults for the tests that follow.
            nextStart.Reset()
        End Try
    End Sub

End Class
