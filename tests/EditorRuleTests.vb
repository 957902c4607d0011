Imports PA900_Screen_Editor

''' <summary>The rules the editor's jobs rest on.</summary>
Public Class EditorRuleTests

    ''' <summary>
    ''' Lists each initialized cell as "number=text" in cell order, so one assertion checks every
    ''' filled cell on the screen and catches any cell filled or emptied by mistake.
    ''' </summary>
    Private Shared Function Filled(main As Form1) As String()
        Return main.Cells.Where(Function(c) c.ContainedObject.isInitialized).Select(Function(c) c.CellNumber & "=" & c.ContainedObject.Text).ToArray()
    End Function

    <Fact>
    Sub DataPath_IsReadBackIntoTheFieldControls()
        ' Going by the assertions below, a line's second and third numbers place the cell at (row
        ' − 1) × 4 + column + 1: row 1 column 0 is cell 1, row 1 column 3 is cell 4 and row 2
        ' column 0 is cell 5.
        Dim main As Form1 = EditorJobTests.Loaded(StartProgram(),
            "C,1,0,1,0,0:0:0,VOLTS:CH2:H3:9,1,V",
            "C,1,1,1,0,0:0:0,AMPS:VPA2:pA:P5,0,A",
            "C,1,2,1,0,0:0:0,WATTS:IN:TOTAL:%S4:12,1,W",
            "C,1,3,1,0,0:0:0,FREQ,0,F",
            "C,2,0,1,0,0:0:0,VOLTS:IN:TOTAL:%S:7,1,V")

        ' VOLTS:CH2:H3:9 splits on colons: the first field, CH with 2, no third field, H with 3
        ' and an end harmonic of 9; the 1 after it selects showing units.
        Click(main.Cells(1))
        Assert.True(main.RadioButtonField1Sel4.Checked)
        Assert.True(main.RadioButtonField2Sel1.Checked)
        Assert.Equal(2D, main.NumericUpDownField2CH.Value)
        Assert.True(main.RadioButtonField3NONE.Checked)
        Assert.True(main.RadioButtonField4Sel13.Checked)
        Assert.Equal(3D, main.NumericUpDownField4H.Value)
        Assert.Equal(9D, main.NumericUpDownField5EndH.Value)
        Assert.True(main.RadioButtonShowMeasUnits.Checked)

        ' AMPS:VPA2:pA:P5 fills all four fields, A with 2 and P with 5, and its 0 selects not
        ' showing units.
        Click(main.Cells(2))
        Assert.True(main.RadioButtonField1Sel5.Checked)
        Assert.True(main.RadioButtonField2Sel2.Checked)
        Assert.Equal(2D, main.NumericUpDownField2A.Value)
        Assert.True(main.RadioButtonField3Sel3.Checked)
        Assert.True(main.RadioButtonField4Sel14.Checked)
        Assert.Equal(5D, main.NumericUpDownField4P.Value)
        Assert.True(main.RadioButtonNotShowMeasUnits.Checked)

        ' %S4 puts 4 in the percent box and 12 becomes the end harmonic; cell 5 then checks that a
        ' bare %S still selects the %S choice and takes its own end harmonic of 7 in place of the
        ' 12.
        Click(main.Cells(3))
        Assert.True(main.RadioButtonField1Sel6.Checked)
        Assert.True(main.RadioButtonField2Sel3.Checked)
        Assert.True(main.RadioButtonField3Sel13.Checked)
        Assert.True(main.RadioButtonField4Sel24.Checked)
        Assert.Equal(4D, main.NumericUpDownField4PercentS.Value)
        Assert.Equal(12D, main.NumericUpDownField5EndH.Value)
        Click(main.Cells(5))
        Assert.True(main.RadioButtonField4Sel24.Checked)
        Assert.Equal(7D, main.NumericUpDownField5EndH.Value)

        ' FREQ has no further segments, so fields 2 to 4 return to NONE and the entry box shows
        ' the line's last field, F.
        Click(main.Cells(4))
        Assert.True(main.RadioButtonField1Sel1.Checked)
        Assert.True(main.RadioButtonField2NONE.Checked)
        Assert.True(main.RadioButtonField3NONE.Checked)
        Assert.True(main.RadioButtonField4NONE.Checked)
        Assert.Equal("F", main.TextBoxTextEntry.Text)
        ' Every loaded cell here carries a data path, and each must come back as a Data cell.
        Assert.True(main.Cells.Where(Function(c) c.ContainedObject.isInitialized).All(Function(c) c.ContainedObject.DataType = DataTypeObject.DataTypes.Data))
    End Sub

    <Fact>
    Sub DataPath_OfAClickedCell_ChangesOnlyInTheFieldChanged()
        Dim main As Form1 = EditorJobTests.Loaded(StartProgram(),
            "C,1,0,1,0,0:0:0,VOLTS:CH2:H3:5,1,V",
            "C,1,1,1,0,0:0:0,VOLTS:CH2:%S3:5,1,V2")

        ' Each choice rewrites only its own segment: picking AMPS keeps CH2:H3:5, and switching
        ' field 4 to %S with 4 replaces H3 with %S4 while the end harmonic 5 stays.
        Click(main.Cells(1))
        Choose(main.RadioButtonField1Sel5)
        Assert.Equal("AMPS:CH2:H3:5", main.Cells(1).ContainedObject.ReadData)
        Choose(main.RadioButtonField4Sel24)
        main.NumericUpDownField4PercentS.Value = 4
        Assert.Equal("AMPS:CH2:%S4:5", main.Cells(1).ContainedObject.ReadData)

        ' Cell 2's own values must replace those just edited on cell 1, for example its %S of 3
        ' instead of the 4 still in the box.
        Click(main.Cells(2))
        Assert.True(main.RadioButtonField2Sel1.Checked)
        Assert.True(main.RadioButtonField4Sel24.Checked)
        Assert.Equal(3D, main.NumericUpDownField4PercentS.Value)
        Assert.Equal(5D, main.NumericUpDownField5EndH.Value)
    End Sub

    <Fact>
    Sub DataPath_OfAClickedCell_TakesItsOwnEndHarmonicWhateverCellCameBefore()
        Dim main As Form1 = EditorJobTests.Loaded(StartProgram(),
            "C,1,0,1,0,255:215:0,VOLTS:CH1:H5:7,1,Va",
            "C,1,1,1,0,255:215:0,VOLTS:CH1:H2:3,1,Vb")

        ' Cell 1 leaves H at 5; if that stayed as the end-harmonic minimum, cell 2's end harmonic
        ' of 3 would sit below it, so the minimum has to follow cell 2's H of 2.
        Click(main.Cells(1))
        main.ButtonField4Next.PerformClick()
        Click(main.Cells(2))
        Assert.Equal(2D, main.NumericUpDownField4H.Value)
        Assert.Equal(3D, main.NumericUpDownField5EndH.Value)
        Assert.Equal(2D, main.NumericUpDownField5EndH.Minimum)
    End Sub

    <Fact>
    Sub DataPath_IsBuiltFromTheChosenFieldsAndRebuiltWhenOneChanges()
        Dim main As Form1 = StartProgram()
        ' Each run starts the wizard for a left-justified data cell at the given index.
        Dim startData As Action(Of Integer) = Sub(index) EditorJobTests.BeginWizard(main, index, main.RadioButtonTextJustificationLeft, main.RadioButtonDataTextData)
        startData(5)
        Choose(main.RadioButtonField1Sel1)
        main.ButtonField1Next.PerformClick()
        ' The steps go from field 2's page straight to the units page, and the path built is FREQ
        ' alone.
        Choose(main.RadioButtonField2NONE)
        main.ButtonField2Next.PerformClick()
        Choose(main.RadioButtonNotShowMeasUnits)
        main.ButtonMeasUnitsNext.PerformClick()
        main.ButtonTextEntryCreateCell.PerformClick()
        Assert.Equal("FREQ", main.Cells(5).ContainedObject.ReadData)

        startData(9)
        Choose(main.RadioButtonField1Sel5)
        main.ButtonField1Next.PerformClick()
        Choose(main.RadioButtonField2Sel2)
        main.NumericUpDownField2A.Value = 2
        main.ButtonField2Next.PerformClick()
        Choose(main.RadioButtonField3Sel3)
        main.ButtonField3Next.PerformClick()
        Choose(main.RadioButtonField4Sel14)
        main.NumericUpDownField4P.Value = 5
        main.ButtonField4Next.PerformClick()
        Choose(main.RadioButtonShowMeasUnits)
        main.ButtonMeasUnitsNext.PerformClick()
        main.ButtonTextEntryCreateCell.PerformClick()
        Assert.Equal("AMPS:VPA2:pA:P5", main.Cells(9).ContainedObject.ReadData)

        ' Editing an existing cell rebuilds its path on each choice: field 4 NONE drops the P5
        ' segment, and the cell's shown text follows the new path.
        Click(main.Cells(9))
        Choose(main.RadioButtonField1Sel6)
        Assert.Equal("WATTS:VPA2:pA:P5", main.Cells(9).ContainedObject.ReadData)
        Choose(main.RadioButtonField4NONE)
        Assert.Equal("WATTS:VPA2:pA", main.Cells(9).ContainedObject.ReadData)
        Assert.Equal("WATTS:VPA2:pA", main.Cells(9).CellText.Text)
        ' Choosing not to show units sets ShowUnits to 0, and cell 5 made earlier is untouched by
        ' edits to cell 9.
        Choose(main.RadioButtonNotShowMeasUnits)
        Assert.Equal(0, main.Cells(9).ContainedObject.ShowUnits)
        Assert.Equal("FREQ", main.Cells(5).ContainedObject.ReadData)
    End Sub

    <Fact>
    Sub DataPath_OfANewCell_LeavesOutTheFieldsItsNoneChoicesSkip()
        Dim main As Form1 = StartProgram()
        ' Makes a data cell with the wizard: each step is a choice or a page's Next button.
        Dim make As Func(Of Integer, Object(), String) =
            Function(index, steps)
                EditorJobTests.BeginWizard(main, index, main.RadioButtonTextJustificationLeft, main.RadioButtonDataTextData)
                For Each stepTaken As Object In steps
                    ' Radio buttons are chosen and anything else is clicked as a button, so a step
                    ' array mixes both in wizard order.
                    If TypeOf stepTaken Is RadioButton Then Choose(stepTaken) Else CType(stepTaken, Button).PerformClick()
                Next
                Choose(main.RadioButtonShowMeasUnits)
                main.ButtonMeasUnitsNext.PerformClick()
                main.ButtonTextEntryCreateCell.PerformClick()
                Return main.Cells(index).ContainedObject.ReadData
            End Function
        ' H and A are picked without setting their boxes, so the path carries the defaults: VPA1,
        ' and H1 with an end harmonic of 1.
        Dim harmonics As Object() = {main.RadioButtonField1Sel5, main.ButtonField1Next, main.RadioButtonField2Sel2, main.ButtonField2Next,
                                     main.RadioButtonField3Sel3, main.ButtonField3Next, main.RadioButtonField4Sel13, main.ButtonField4Next, main.ButtonField5Next}
        Assert.Equal("AMPS:VPA1:pA:H1:1", make(5, harmonics))

        Assert.Equal("AMPS:VPA1:pA", make(9, {main.RadioButtonField1Sel5, main.ButtonField1Next, main.RadioButtonField2Sel2, main.ButtonField2Next,
                                              main.RadioButtonField3Sel3, main.ButtonField3Next, main.RadioButtonField4NONE, main.ButtonField4Next}))
        ' Full harmonic cells made in between show that the fields of the cell before do not leak
        ' into a shorter path made after it.
        make(13, harmonics)
        Assert.Equal("AMPS:VPA1", make(17, {main.RadioButtonField1Sel5, main.ButtonField1Next, main.RadioButtonField2Sel2, main.ButtonField2Next,
                                            main.RadioButtonField3NONE, main.ButtonField3Next}))
        make(21, harmonics)
        ' With field 2 NONE the wizard skips to the units page after two steps, and the path is
        ' FREQ alone.
        Assert.Equal("FREQ", make(25, {main.RadioButtonField1Sel1, main.ButtonField1Next, main.RadioButtonField2NONE, main.ButtonField2Next}))
    End Sub

    <Fact>
    Sub ArrowKeys_StepOverTheSpanOfAWideCell()
        ' Row 2 column 1 and two columns wide: the cell starts at 6 and covers 7, so Right from 6
        ' lands on 8 and Left from 8 comes back to 6.
        Dim main As Form1 = EditorJobTests.Loaded(StartProgram(), "C,2,1,2,0,0:0:0,,0,Wide")
        Click(main.Cells(6))
        Press(main, Keys.Right)
        Assert.True(main.Cells(8).isActivated)
        Press(main, Keys.Left)
        Assert.True(main.Cells(6).isActivated)
        ' Moving must hand the selection over, leaving exactly one active cell.
        Assert.Equal(1, main.Cells.Where(Function(c) c.isActivated).Count())
    End Sub

    <Fact>
    Sub ArrowKeys_ThatCannotMove_LeaveTheSelectedCellEditable()
        Dim main As Form1 = StartProgram()
        ' Each pair is a cell on an edge of the grid with the key that would leave it: 0 at the
        ' top, 53 at the bottom, 5 at the left and 8 at the right.
        For Each edge As KeyValuePair(Of Integer, Keys) In {New KeyValuePair(Of Integer, Keys)(0, Keys.Up), New KeyValuePair(Of Integer, Keys)(53, Keys.Down),
                                                            New KeyValuePair(Of Integer, Keys)(5, Keys.Left), New KeyValuePair(Of Integer, Keys)(8, Keys.Right)}
            EditorJobTests.MakeTextCell(main, edge.Key, "Edge")
            Click(main.Cells(edge.Key))
            Press(main, edge.Value)
            Assert.True(main.Cells(edge.Key).isActivated)
            ' After a key that cannot move, typing must still edit the same cell.
            main.TextBoxTextEntry.Text = "Edited"
            Assert.Equal("Edited", main.Cells(edge.Key).ContainedObject.Text)
        Next
    End Sub

    <Fact>
    Sub Paste_OfAWideCell_ClearsItsNeighbourOnlyWithConsentAndNeverEntersTheRightColumn()
        Dim main As Form1 = EditorJobTests.Loaded(StartProgram(), "C,2,1,2,0,0:0:0,,0,Wide", "C,4,1,1,0,0:0:0,,0,Neighbour")
        Click(main.Cells(6))
        main.ButtonCellOptionsCopy.PerformClick()

        ' Cell 13 is row 4 column 0, so the wide copy would cover 13 and 14, where Neighbour sits,
        ' and the paste must ask first.
        Click(main.Cells(13))
        Dim asked As List(Of String) = Answering(Sub() main.ButtonCellOptionsPaste.PerformClick(), Button("Cancel"))
        Assert.Equal({"Are you sure you want to replace the contents of the destinations cell(s)?"}, asked)
        ' Cancelling leaves both cells as they were.
        Assert.Equal({"6=Wide", "14=Neighbour"}, Filled(main))

        Answering(Sub() main.ButtonCellOptionsPaste.PerformClick(), Button("OK"))
        ' With consent Neighbour is cleared and the pasted cell takes the wide size of 300 by 25.
        Assert.Equal({"6=Wide", "13=Wide"}, Filled(main))
        Assert.Equal(New Size(300, 25), main.Cells(13).Size)

        ' Cell 16 is in the right column, where a two-column cell has no room, so the paste asks
        ' nothing and changes nothing.
        Click(main.Cells(16))
        Assert.Empty(Answering(Sub() main.ButtonCellOptionsPaste.PerformClick()))
        Assert.Equal({"6=Wide", "13=Wide"}, Filled(main))
    End Sub

    <Fact>
    Sub Drag_AsksBeforeReplacingAndIsRefusedWhereTheCellDoesNotFit()
        Dim main As Form1 = EditorJobTests.Loaded(StartProgram(), "C,2,1,2,0,0:0:0,,0,Wide", "C,6,0,1,0,0:0:0,,0,Other", "C,6,3,1,0,0:0:0,,0,Right")

        ' Cell 24 is in the right column, where the wide cell cannot fit; the drop raises the
        ' delete question, and cancelling leaves the screen unchanged.
        Dim said As List(Of String) = EditorJobTests.Drag(main.Cells(6), main.Cells(24), Button("Cancel"))
        Assert.Equal({"Are you sure you want to delete the cell?"}, said)
        Assert.Equal({"6=Wide", "21=Other", "24=Right"}, Filled(main))

        ' Cell 21 holds Other, so dropping there asks to replace it.
        said = EditorJobTests.Drag(main.Cells(6), main.Cells(21), Button("Cancel"))
        Assert.Equal({"Do you want to replace the contents of the destinations cell?"}, said)
        Assert.Equal({"6=Wide", "21=Other", "24=Right"}, Filled(main))

        ' With consent the wide cell moves to 21 and covers 22, Other is replaced, 6 is emptied
        ' and Right at 24 stays; the MedSml size moves with the cell.
        EditorJobTests.Drag(main.Cells(6), main.Cells(21), Button("OK"))
        Assert.Equal({"21=Wide", "24=Right"}, Filled(main))
        Assert.Equal(DataTypeObject.Size.MedSml, main.Cells(21).ContainedObject.ObjectSize)
    End Sub

    <Fact>
    Sub UndoAndRedo_TakeTheNewestStepFirstAndANewChangeEndsRedo()
        Dim main As Form1 = StartProgram()
        ' Each text cell made is one undo step.
        EditorJobTests.MakeTextCell(main, 6, "A")
        EditorJobTests.MakeTextCell(main, 9, "B")
        main.ButtonUndo.PerformClick()
        Assert.Equal({"6=A"}, Filled(main))
        main.ButtonUndo.PerformClick()
        Assert.Empty(Filled(main))
        main.ButtonRedo.PerformClick()
        Assert.Equal({"6=A"}, Filled(main))
        ' Redo stays available while the undone B is still waiting.
        Assert.True(main.ButtonRedo.Enabled)

        ' A new change after an undo drops the waiting redo, so the next undo removes C and B
        ' never returns.
        EditorJobTests.MakeTextCell(main, 13, "C")
        Assert.False(main.ButtonRedo.Enabled)
        main.ButtonUndo.PerformClick()
        Assert.Equal({"6=A"}, Filled(main))
    End Sub

    <Fact>
    Sub Load_ReadsTheFieldsInOrderAndStopsAtTheFirstBadLine()
        Dim main As Form1 = StartProgram()
        EditorJobTests.MakeTextCell(main, 30, "Before")
        ' The first line reads as cell 1, size 4 (Lg, 300 by 50), justification 1 (Center), colour
        ' 1:2:3 and no data path, so a Text cell; its text ends at the next comma, leaving Text.
        ' The X line stops the load, so After at cell 3 never appears, and the load replaces the
        ' screen, so Before at 30 is gone.
        EditorJobTests.Loaded(main, "C,1,0,4,1,1:2:3,,5,Text, with comma", "X,1,1,1,0,0:0:0,,0,Bad", "C,1,2,1,0,0:0:0,,0,After")

        Assert.Equal({"1=Text"}, Filled(main))
        Dim loaded As DataTypeObject = main.Cells(1).ContainedObject
        Assert.Equal(DataTypeObject.Size.Lg, loaded.ObjectSize)
        Assert.Equal(DataTypeObject.Justification.Center, loaded.TextJustification)
        Assert.Equal(Color.FromArgb(1, 2, 3).ToArgb(), loaded.Color.ToArgb())
        Assert.Equal(DataTypeObject.DataTypes.Text, loaded.DataType)
        ' The line carries 5 for units, yet this text cell is expected to hold 0.
        Assert.Equal(0, loaded.ShowUnits)
        Assert.Equal(New Size(300, 50), main.Cells(1).Size)

        ' One undo restores the whole screen from before the load, so a load counts as a single
        ' step.
        main.ButtonUndo.PerformClick()
        Assert.Equal({"30=Before"}, Filled(main))
    End Sub

End Class
