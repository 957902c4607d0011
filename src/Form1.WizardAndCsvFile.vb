' Drives the later steps of a cell-editing wizard and saves and loads the custom screen layout as
' a comma-separated file. The wizard steps are group boxes stacked in one area, and each step is
' shown with BringToFront. Each data-path step copies the checked radio button's text into
' holderDef and calls UpdateDataDef, which joins the non-empty parts with colons into the ReadData
' of every activated, initialized cell. PreviousGroupBox records which step led to the measurement
' units step, so that step's Back button returns there. Saving writes one "C" line per initialized
' cell, and loading parses those lines with the Extract helpers, which share a position that moves
' past each separator, then calls CheckObject on each filled cell.
Imports System.IO
Imports System.Text
Imports Microsoft.VisualBasic.FileIO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Select Case True takes the first checked option in order, stores its text as Field3 and
    ''' moves to the Field4 step; with nothing checked the message shows and the wizard stays on
    ''' this step.
    ''' </summary>
    Private Sub ButtonField3Next_Click(sender As System.Object, e As System.EventArgs) Handles ButtonField3Next.Click
        Select Case True
            Case RadioButtonField3Sel1.Checked
                holderDef.Field3 = RadioButtonField3Sel1.Text
                UpdateDataDef()
                GroupBoxField4.BringToFront()
            Case RadioButtonField3Sel2.Checked
                holderDef.Field3 = RadioButtonField3Sel2.Text
                UpdateDataDef()
                GroupBoxField4.BringToFront()
            Case RadioButtonField3Sel3.Checked
                holderDef.Field3 = RadioButtonField3Sel3.Text
                UpdateDataDef()
                GroupBoxField4.BringToFront()
            Case RadioButtonField3Sel4.Checked
                holderDef.Field3 = RadioButtonField3Sel4.Text
                UpdateDataDef()
                GroupBoxField4.BringToFront()
            Case RadioButtonField3Sel5.Checked
                holderDef.Field3 = RadioButtonField3Sel5.Text
                UpdateDataDef()
                GroupBoxField4.BringToFront()
            Case RadioButtonField3Sel6.Checked
                holderDef.Field3 = RadioButtonField3Sel6.Text
                UpdateDataDef()
                GroupBoxField4.BringToFront()
            Case RadioButtonField3Sel7.Checked
                holderDef.Field3 = RadioButtonField3Sel7.Text
                UpdateDataDef()
                GroupBoxField4.BringToFront()
            Case RadioButtonField3Sel8.Checked
                holderDef.Field3 = RadioButtonField3Sel8.Text
                UpdateDataDef()
                GroupBoxField4.BringToFront()
            Case RadioButtonField3Sel9.Checked
                holderDef.Field3 = RadioButtonField3Sel9.Text
                UpdateDataDef()
                GroupBoxField4.BringToFront()
            Case RadioButtonField3Sel10.Checked
                holderDef.Field3 = RadioButtonField3Sel10.Text
                UpdateDataDef()
                GroupBoxField4.BringToFront()
            Case RadioButtonField3Sel11.Checked
                holderDef.Field3 = RadioButtonField3Sel11.Text
                UpdateDataDef()
                GroupBoxField4.BringToFront()
            Case RadioButtonField3Sel12.Checked
                holderDef.Field3 = RadioButtonField3Sel12.Text
                UpdateDataDef()
                GroupBoxField4.BringToFront()
            Case RadioButtonField3Sel13.Checked
                holderDef.Field3 = RadioButtonField3Sel13.Text
                UpdateDataDef()
                GroupBoxField4.BringToFront()
            Case RadioButtonField3Sel14.Checked
                holderDef.Field3 = RadioButtonField3Sel14.Text
                UpdateDataDef()
                GroupBoxField4.BringToFront()
            Case RadioButtonField3Sel15.Checked
                holderDef.Field3 = RadioButtonField3Sel15.Text
                UpdateDataDef()
                GroupBoxField4.BringToFront()

            Case RadioButtonField3Sel16.Checked
                holderDef.Field3 = RadioButtonField3Sel16.Text
                UpdateDataDef()
                GroupBoxField4.BringToFront()

            ' NONE skips the Field4 step and goes straight to measurement units, so an old Field4
            ' and end value are cleared.
            Case RadioButtonField3NONE.Checked
                ' Empty strings make UpdateDataDef leave these parts out of the joined path.
                holderDef.Field3 = ""
                holderDef.Field4 = ""
                holderDef.Field5 = ""
                UpdateDataDef()
                GroupBoxMeasUnits.BringToFront()
            Case Else
                MessageBox.Show("Please make a selection.")
        End Select

        ' Set after every branch, including the no-selection one; after NONE this is what sends
        ' the units step's Back button here.
        PreviousGroupBox = GroupBoxField3
    End Sub

    ''' <summary>
    ''' Back from Field3 always returns to the Field2 step.
    ''' </summary>
    Private Sub ButtonField3Prev_Click(sender As System.Object, e As System.EventArgs) Handles ButtonField3Prev.Click
        GroupBoxField2.BringToFront()
    End Sub

    ''' <summary>
    ''' Most options store their text as Field4, clear Field5 and go to the units step; the options
    ''' that take a start value go to the Field5 step for an end value.
    ''' </summary>
    Private Sub ButtonField4Next_Click(sender As System.Object, e As System.EventArgs) Handles ButtonField4Next.Click
        Select Case True
            Case RadioButtonField4Sel1.Checked
                holderDef.Field4 = RadioButtonField4Sel1.Text
                ' Clearing Field5 drops an end value left from an earlier pass through a range
                ' option, so the path ends at Field4.
                holderDef.Field5 = ""
                UpdateDataDef()
                GroupBoxMeasUnits.BringToFront()
            Case RadioButtonField4Sel2.Checked
                holderDef.Field4 = RadioButtonField4Sel2.Text
                holderDef.Field5 = ""
                UpdateDataDef()
                GroupBoxMeasUnits.BringToFront()
            Case RadioButtonField4Sel3.Checked
                holderDef.Field4 = RadioButtonField4Sel3.Text
                holderDef.Field5 = ""
                UpdateDataDef()
                GroupBoxMeasUnits.BringToFront()
            Case RadioButtonField4Sel4.Checked
                holderDef.Field4 = RadioButtonField4Sel4.Text
                holderDef.Field5 = ""
                UpdateDataDef()
                GroupBoxMeasUnits.BringToFront()
            Case RadioButtonField4Sel5.Checked
                holderDef.Field4 = RadioButtonField4Sel5.Text
                holderDef.Field5 = ""
                UpdateDataDef()
                GroupBoxMeasUnits.BringToFront()
            Case RadioButtonField4Sel6.Checked
                holderDef.Field4 = RadioButtonField4Sel6.Text
                holderDef.Field5 = ""
                UpdateDataDef()
                GroupBoxMeasUnits.BringToFront()
            Case RadioButtonField4Sel7.Checked
                holderDef.Field4 = RadioButtonField4Sel7.Text
                holderDef.Field5 = ""
                UpdateDataDef()
                GroupBoxMeasUnits.BringToFront()
            Case RadioButtonField4Sel8.Checked
                holderDef.Field4 = RadioButtonField4Sel8.Text
                holderDef.Field5 = ""
                UpdateDataDef()
                GroupBoxMeasUnits.BringToFront()
            Case RadioButtonField4Sel9.Checked
                holderDef.Field4 = RadioButtonField4Sel9.Text
                holderDef.Field5 = ""
                UpdateDataDef()
                GroupBoxMeasUnits.BringToFront()
            Case RadioButtonField4Sel10.Checked
                holderDef.Field4 = RadioButtonField4Sel10.Text
                holderDef.Field5 = ""
                UpdateDataDef()
                GroupBoxMeasUnits.BringToFront()
            Case RadioButtonField4Sel11.Checked
                holderDef.Field4 = RadioButtonField4Sel11.Text
                holderDef.Field5 = ""
                UpdateDataDef()
                GroupBoxMeasUnits.BringToFront()
            Case RadioButtonField4Sel12.Checked
                holderDef.Field4 = RadioButtonField4Sel12.Text
                holderDef.Field5 = ""
                UpdateDataDef()
                GroupBoxMeasUnits.BringToFront()
            Case RadioButtonField4Sel13.Checked
                ' The start value from the NumericUpDown is appended straight after the option
                ' text, so a value of 12 adds "12". Field5 is not cleared here because
                ' ButtonField5Next overwrites it.
                holderDef.Field4 = RadioButtonField4Sel13.Text & NumericUpDownField4H.Value.ToString
                ' Raising the end control's Minimum to the start keeps the end at or above it;
                ' NumericUpDown lifts a lower current Value to the new Minimum, so a start of 40
                ' with an end of 20 makes the end 40.
                NumericUpDownField5EndH.Minimum = NumericUpDownField4H.Value
                UpdateDataDef()
                GroupBoxField5.BringToFront()
            Case RadioButtonField4Sel14.Checked
                ' This option also appends its own value, but it has no end step, so Field5 is
                ' cleared and the wizard goes to the units step.
                holderDef.Field4 = RadioButtonField4Sel14.Text & NumericUpDownField4P.Value.ToString
                holderDef.Field5 = ""
                UpdateDataDef()
                GroupBoxMeasUnits.BringToFront()
            Case RadioButtonField4Sel15.Checked
                holderDef.Field4 = RadioButtonField4Sel15.Text
                holderDef.Field5 = ""
                UpdateDataDef()
                GroupBoxMeasUnits.BringToFront()

            Case RadioButtonField4Sel16.Checked
                holderDef.Field4 = RadioButtonField4Sel16.Text
                holderDef.Field5 = ""
                UpdateDataDef()
                GroupBoxMeasUnits.BringToFront()

            Case RadioButtonField4Sel17.Checked
                holderDef.Field4 = RadioButtonField4Sel17.Text
                holderDef.Field5 = ""
                UpdateDataDef()
                GroupBoxMeasUnits.BringToFront()

            Case RadioButtonField4Sel18.Checked
                holderDef.Field4 = RadioButtonField4Sel18.Text
                holderDef.Field5 = ""
                UpdateDataDef()
                GroupBoxMeasUnits.BringToFront()

            Case RadioButtonField4Sel19.Checked
                holderDef.Field4 = RadioButtonField4Sel19.Text
                holderDef.Field5 = ""
                UpdateDataDef()
                GroupBoxMeasUnits.BringToFront()

            Case RadioButtonField4Sel20.Checked
                holderDef.Field4 = RadioButtonField4Sel20.Text
                holderDef.Field5 = ""
                UpdateDataDef()
                GroupBoxMeasUnits.BringToFront()

            Case RadioButtonField4Sel21.Checked
                holderDef.Field4 = RadioButtonField4Sel21.Text
                holderDef.Field5 = ""
                UpdateDataDef()
                GroupBoxMeasUnits.BringToFront()

            Case RadioButtonField4Sel22.Checked
                holderDef.Field4 = RadioButtonField4Sel22.Text
                holderDef.Field5 = ""
                UpdateDataDef()
                GroupBoxMeasUnits.BringToFront()

            Case RadioButtonField4Sel23.Checked
                holderDef.Field4 = RadioButtonField4Sel23.Text & NumericUpDownField4Percent.Value.ToString
                ' Same start/end link as option 13, using this option's own start control.
                NumericUpDownField5EndH.Minimum = NumericUpDownField4Percent.Value
                UpdateDataDef()
                GroupBoxField5.BringToFront()

            Case RadioButtonField4Sel24.Checked
                holderDef.Field4 = RadioButtonField4Sel24.Text & NumericUpDownField4PercentS.Value.ToString
                NumericUpDownField5EndH.Minimum = NumericUpDownField4PercentS.Value
                UpdateDataDef()
                GroupBoxField5.BringToFront()

            ' NONE drops Field4 and its end value from the path and goes straight to the units step.
            Case RadioButtonField4NONE.Checked
                holderDef.Field4 = ""
                holderDef.Field5 = ""
                UpdateDataDef()
                GroupBoxMeasUnits.BringToFront()
            Case Else
                MessageBox.Show("Please make a selection.")
        End Select

        ' Lets ButtonMeasUnitsPrev return to the Field4 step when this step led to the units step.
        PreviousGroupBox = GroupBoxField4
    End Sub

    ' This takes all of the items in the DataDef and fills in their respective location within the app
    Private Sub UpdateDataDef()
        ' Joins the non-empty Field1 to Field5 with colons, so Field1 "A", Field2 "B", an empty
        ' Field3 and Field4 "C" give "A:B:C". Only a non-empty Field1 replaces ReadData; each
        ' later part is appended to whatever ReadData already holds.
        For Each dispCell As PA900ScreenCell In Cells
            ' Every activated cell whose object is initialized gets the same path.
            If dispCell.isActivated AndAlso dispCell.ContainedObject.isInitialized Then
                If Not String.IsNullOrEmpty(holderDef.Field1) Then
                    dispCell.ContainedObject.ReadData = holderDef.Field1
                End If
                If Not String.IsNullOrEmpty(holderDef.Field2) Then
                    dispCell.ContainedObject.ReadData += ":" + holderDef.Field2
                End If
                If Not String.IsNullOrEmpty(holderDef.Field3) Then
                    dispCell.ContainedObject.ReadData += ":" + holderDef.Field3
                End If
                If Not String.IsNullOrEmpty(holderDef.Field4) Then
                    dispCell.ContainedObject.ReadData += ":" + holderDef.Field4
                End If
                If Not String.IsNullOrEmpty(holderDef.Field5) Then
                    dispCell.ContainedObject.ReadData += ":" + holderDef.Field5
                End If
                ' CheckObject runs once per cell, after ReadData is complete.
                dispCell.CheckObject()
            End If
        Next
    End Sub

    Private Sub ButtonField4Prev_Click(sender As System.Object, e As System.EventArgs) Handles ButtonField4Prev.Click
        ' A Field2 containing "CH" (ordinal, case-sensitive match) sends Back to the Field2 step
        ' instead of the Field3 step.
        If holderDef.Field2.Contains("CH") Then
            GroupBoxField2.BringToFront()
            Exit Sub
        End If
        GroupBoxField3.BringToFront()
    End Sub

    Private Sub ButtonField5Prev_Click(sender As System.Object, e As System.EventArgs) Handles ButtonField5Prev.Click
        GroupBoxField4.BringToFront()
    End Sub

    Private Sub ButtonField5Next_Click(sender As System.Object, e As System.EventArgs) Handles ButtonField5Next.Click
        ' The end value is stored as text; the Minimum set in ButtonField4Next keeps it at or
        ' above the start.
        holderDef.Field5 = NumericUpDownField5EndH.Value.ToString
        UpdateDataDef()
        ' Lets the units step's Back button return to the end-value step.
        PreviousGroupBox = GroupBoxField5
        GroupBoxMeasUnits.BringToFront()
    End Sub

    Private Sub ButtonDataTextPrev_Click(sender As System.Object, e As System.EventArgs) Handles ButtonDataTextPrev.Click
        GroupBoxTextColor.BringToFront()
    End Sub

    ' Extract string from file
    Private Function ExtractString(ByVal file_string As String, ByRef field_start As Integer) As String
        ' Reads one comma-separated field starting at field_start, trims whitech from it, and
        ' leaves field_start just past the comma. For "C,3,4" from 0 it gives "C" at position 2,
        ' then "3" at position 4, then "4" with position 5, which is the length; any later call
        ' returns "".
        Dim result As String
        Dim field_end As Integer
        field_end = file_string.IndexOf(","c, field_start)
        If field_end < 0 Then
            field_end = file_string.Length()
        End If
        ' A field between two adjacent commas, or a position already at the end, gives an empty
        ' string.
        If field_start >= field_end Then
            result = ""
        Else
            ' Copy the data.
            result = file_string.Substring(field_start, field_end - field_start)
            ' Trim the result.
            result = result.Trim(whitech)
        End If

        ' Skip over the comma.
        If field_end < file_string.Length Then
            ' The position only moves past a comma that was found, so at the end it stays at
            ' Length, and IndexOf still gets a valid start index on later calls.
            field_end += 1
        End If
        ' Start the next read after the comma.
        field_start = field_end

        Return result
    End Function

    ''' <summary>
    ''' Same as ExtractString but splits on colons; used on the R:G:B colour field, so "255:0:12"
    ''' yields "255", "0" and "12" in turn.
    ''' </summary>
    Private Function ExtractStringColon(ByVal file_string As String, ByRef field_start As Integer) As String
        Dim result As String
        Dim field_end As Integer
        field_end = file_string.IndexOf(":"c, field_start)
        If field_end < 0 Then
            field_end = file_string.Length()
        End If
        If field_start >= field_end Then
            result = ""
        Else
            ' Copy the data.
            result = file_string.Substring(field_start, field_end - field_start)
            ' Trim the result.
            result = result.Trim(whitech)
        End If

        ' Skip over the colon.
        If field_end < file_string.Length Then
            field_end += 1
        End If
        field_start = field_end

        Return result
    End Function

    ''' <summary>
    ''' Same comma splitting as ExtractString, but whitespace around the field is kept.
    ''' </summary>
    Private Function ExtractStringNoTrim(ByVal file_string As String, ByRef field_start As Integer) As String
        Dim result As String
        Dim field_end As Integer
        field_end = file_string.IndexOf(","c, field_start)
        If field_end < 0 Then
            field_end = file_string.Length()
        End If
        If field_start >= field_end Then
            result = ""
        Else
            ' Copy the data.
            result = file_string.Substring(field_start, field_end - field_start)
        End If

        ' Skip over the comma.
        If field_end < file_string.Length Then
            field_end += 1
        End If
        ' Start the next read after the comma.
        field_start = field_end

        Return result
    End Function

    'this function reads a bool from the CSV file. Reads it as either a Y or N. Y = true, N = false
    Private Function ExtractBool(ByVal file_string As String, ByRef field_start As Integer, ByRef result As Boolean) As Boolean
        ' Only an exact "Y" or "N" after trimming counts, and case matters. Anything else returns
        ' False and leaves result unchanged, while field_start still moves past the field.
        Dim result_string As String = ExtractString(file_string, field_start)
        Dim success As Boolean = True
        Select Case True
            Case result_string = "Y"
                result = True
            Case result_string = "N"
                result = False
            Case Else
                success = False
        End Select
        Return success
    End Function

    'This reads an NR1 from the CSV file. Just an integer
    Private Function ExtractNR1(ByVal file_string As String, ByRef field_start As Integer, ByRef result As Integer) As Boolean
        Dim result_string As String = ExtractString(file_string, field_start)
        ' Integer.TryParse sets result to 0 and returns False on text that isn't an integer; the
        ' position has already moved past the field either way.
        Return Integer.TryParse(result_string, result)
    End Function

    Private Function ExtractNR1Colon(ByVal file_string As String, ByRef field_start As Integer, ByRef result As Integer) As Boolean
        Dim result_string As String = ExtractStringColon(file_string, field_start)
        Return Integer.TryParse(result_string, result)
    End Function

    'This reads an NR3 from the CSV file. Just a float
    Private Function ExtractNR3(ByVal file_string As String, ByRef field_start As Integer, ByRef result As Single) As Boolean
        ' Parsed with the current culture, as PlaceNR3 writes it through the writer's default
        ' format provider.
        Dim result_string As String = ExtractString(file_string, field_start)
        Return Single.TryParse(result_string, result)
    End Function

    ' Place a string in the CSV file.
    Private Sub PlaceString(ByRef stream As StreamWriter, ByVal text As String, ByVal is_last As Boolean)
        ' Write out the text.
        If is_last Then
            ' The last field ends the line with no trailing comma; other fields are followed by
            ' one. The text is written as is, with no quoting.
            stream.WriteLine(text)
        Else
            stream.Write(text)
            stream.Write(","c)
        End If
    End Sub

    Private Sub PlaceBlank(ByRef stream As StreamWriter, ByVal is_last As Boolean)

        If is_last Then
            ' Writes an empty field, so a reader's Extract call returns "" at this position.
            stream.WriteLine()
        Else
            stream.Write(","c)
        End If
    End Sub

    'Place a boolean -> 'Y' for True, 'N' for False.
    Private Sub PlaceBool(ByRef stream As StreamWriter, ByVal data As Boolean, ByVal is_last As Boolean)
        ' Uses the same Y/N letters that ExtractBool accepts.
        Select Case data
            Case True
                stream.Write("Y"c)
            Case Else
                stream.Write("N"c)
        End Select
        Select Case is_last
            Case True
                stream.WriteLine()
            Case Else
                stream.Write(","c)
        End Select

    End Sub

    Private Sub PlaceNR1(ByRef stream As StreamWriter, ByVal data As Integer, ByVal is_last As Boolean)
        ' The value is written in the writer's format, followed by the separator or a line end.
        stream.Write(data)
        Select Case is_last
            Case True
                stream.WriteLine()
            Case Else
                stream.Write(","c)
        End Select
    End Sub

    Private Sub PlaceNR3(ByRef stream As StreamWriter, ByVal data As Single, ByVal is_last As Boolean)
        stream.Write(data)
        Select Case is_last
            Case True
                stream.WriteLine()
            Case Else
                stream.Write(","c)
        End Select
    End Sub

    ' Save the display to a file.  In addition to the data provided it
    ' also stores the file name and some other data so that the reopened
    ' file will be the same as it was when saved.
    Private Sub ButtonSave_Click(sender As System.Object, e As System.EventArgs) Handles ButtonSave.Click
        ' Get the file name.
        Dim dlg As New SaveFileDialog
        ' Writes a UTF-8 file without a byte order mark, replacing any existing file rather than
        ' appending; nothing is written if the dialog is cancelled.
        dlg.Title = "Save PA900 Custom Screen File"
        dlg.FileName = "CUSTOM.CSV"
        dlg.Filter = "Comma Seperated Values files (*.CSV)|*.CSV|Text files (*.txt)|*.txt|All files (*.*)|*.*"
        If dlg.ShowDialog() = DialogResult.OK Then

            ' Get the data.
            Dim stream As StreamWriter = FileSystem.OpenTextFileWriter(dlg.FileName, False, New UTF8Encoding(False))

            ' Only initialized cells are written; unlike UpdateDataDef, activation is not checked.
            For Each dispCell As PA900ScreenCell In Cells
                If dispCell.ContainedObject.isInitialized Then
                    ' Fields are C, row, column, size plus one, justification as an integer,
                    ' colour as R:G:B so it stays a single comma field, ReadData, the units flag
                    ' and the cell text. A cell at row 2, column 5 with ObjectSize 1, red colour,
                    ' path "A:B", justification j, units flag u and text "Hi" gives
                    ' C,2,5,2,j,255:0:0,A:B,u,Hi.
                    Dim combString As String = "C," + dispCell.Row.ToString() + "," + dispCell.Column.ToString() + "," + (dispCell.ContainedObject.ObjectSize + 1).ToString() + "," + CInt(dispCell.ContainedObject.TextJustification).ToString() + "," + dispCell.ContainedObject.Color.R.ToString() + ":" + dispCell.ContainedObject.Color.G.ToString() + ":" + dispCell.ContainedObject.Color.B.ToString() + "," + dispCell.ContainedObject.ReadData + "," + dispCell.ContainedObject.ShowUnits.ToString() + "," + dispCell.ContainedObject.Text
                    ' The whole record goes out as one last field, so WriteLine ends the row.
                    PlaceString(stream, combString, True)
                End If
            Next
            ' Close the file.
            stream.Close()
        End If
    End Sub

    Private Sub ButtonTextJustificationPrevious_Click(sender As System.Object, e As System.EventArgs) Handles ButtonTextJustificationPrevious.Click
        GroupBoxTextSize.BringToFront()
    End Sub

    Private Sub ButtonTextJustificationNext_Click(sender As System.Object, e As System.EventArgs) Handles ButtonTextJustificationNext.Click
        ' Stores the chosen justification on the cell being edited and moves on to the colour
        ' step; with no choice, the wizard stays here.
        Select Case True
            Case RadioButtonTextJustificationLeft.Checked
                HolderCell.ContainedObject.TextJustification = DataTypeObject.Justification.Left
                GroupBoxTextColor.BringToFront()
            Case RadioButtonTextJustificationCenter.Checked
                HolderCell.ContainedObject.TextJustification = DataTypeObject.Justification.Center
                GroupBoxTextColor.BringToFront()
            Case RadioButtonTextJustificationRight.Checked
                HolderCell.ContainedObject.TextJustification = DataTypeObject.Justification.Right
                GroupBoxTextColor.BringToFront()
            Case Else
                MessageBox.Show("Please make a selection.")
        End Select
    End Sub

    Private Sub ButtonLoad_Click(sender As System.Object, e As System.EventArgs) Handles ButtonLoad.Click
        ' The undo snapshot is taken before the dialog opens, so it is recorded even when the load
        ' is cancelled.
        SaveToUndo()
        Dim dlg As New OpenFileDialog
        dlg.Title = "Open PA900 Custom Screen File"
        If dlg.ShowDialog() = DialogResult.OK Then

            ' Delete all the custom screen cells
            NewCells()

            ' Get the data.
            Dim stream As StreamReader = FileSystem.OpenTextFileReader(dlg.FileName)

            ' One flag controls the loop and the parsing of each line, so the first line that
            ' fails to parse ends the whole load.
            Dim read_is_good As Boolean = Not stream.EndOfStream
            Dim file_string As String = ""
            While read_is_good

                ' EndOfStream is checked before ReadLine, so the last line is still read while the
                ' flag is true. On the next pass the flag turns false and the line is not parsed.
                read_is_good = Not stream.EndOfStream
                file_string = stream.ReadLine()
                Dim start_position As Integer = 0
                Dim strid As String = "C"
                Dim col, row As Integer
                Dim cellSize As Integer
                Dim colorString As String = ""
                Dim DataPath As String = ""
                Dim ShowUnits As String = ""
                Dim cellText As String = ""
                Dim Justification As Integer
                If read_is_good Then
                    ' The first field must be exactly "C"; a blank line fails this check and stops
                    ' the load, and later lines are never read.
                    read_is_good = String.Equals(strid, ExtractString(file_string, start_position))
                End If
                If read_is_good Then read_is_good = ExtractNR1(file_string, start_position, row)
                If read_is_good Then read_is_good = ExtractNR1(file_string, start_position, col)
                If read_is_good Then read_is_good = ExtractNR1(file_string, start_position, cellSize)
                If read_is_good Then read_is_good = ExtractNR1(file_string, start_position, Justification)
                ' The string fields cannot fail, so once the four numbers parse, the flag stays
                ' true through here.
                If read_is_good Then colorString = ExtractString(file_string, start_position)
                If read_is_good Then DataPath = ExtractString(file_string, start_position)
                If read_is_good Then ShowUnits = ExtractString(file_string, start_position)
                If read_is_good Then cellText = ExtractString(file_string, start_position)

                If read_is_good Then
                    ' Every cell whose Row and Column match is filled in, and a later line for the
                    ' same position overwrites an earlier one.
                    For x = 0 To NumOfCells - 1
                        If Cells(x).Row = row And Cells(x).Column = col Then
                            ' Subtracting one undoes the plus one added on save, so a stored 3
                            ' gives ObjectSize 2.
                            Cells(x).ContainedObject.ObjectSize = cellSize - 1
                            ' The parsed integer is assigned straight to the justification enum,
                            ' so it must match the value written by CInt on save.
                            Cells(x).ContainedObject.TextJustification = Justification
                            Dim colorPosition As Integer = 0
                            Dim rval As Integer = 0
                            Dim gval As Integer = 0
                            Dim bval As Integer = 0
                            ' Each call moves colorPosition past the next colon in colorString. A
                            ' component that fails to parse becomes 0, and read_is_good keeps
                            ' only the result of the last call.
                            read_is_good = ExtractNR1Colon(colorString, colorPosition, rval)
                            read_is_good = ExtractNR1Colon(colorString, colorPosition, gval)
                            ' Because read_is_good also drives the While loop, a blue value that
                            ' fails to parse ends the load after this line. When no cell matches
                            ' row and column, the flag keeps the value the field parsing left.
                            read_is_good = ExtractNR1Colon(colorString, colorPosition, bval)
                            Cells(x).ContainedObject.Color = Color.FromArgb(rval, gval, bval)
                            ' A non-empty path makes a data cell, and only then is the units field
                            ' read; CInt throws on text that is not a number. An empty path makes
                            ' a text-only cell.
                            If Not String.IsNullOrEmpty(DataPath) Then
                                Cells(x).ContainedObject.DataType = DataTypeObject.DataTypes.Data
                                Cells(x).ContainedObject.ReadData = DataPath
                                Cells(x).ContainedObject.ShowUnits = CInt(ShowUnits)
                            Else
                                Cells(x).ContainedObject.DataType = DataTypeObject.DataTypes.Text
                            End If
                            Cells(x).ContainedObject.Text = cellText
                            ' Marks the cell for the CheckObject pass below and for the next save.
                            Cells(x).ContainedObject.isInitialized = True
                        End If
                    Next

                End If
            End While
            stream.Close()
            ' Checks run after the file is closed, once per initialized cell, so a cell written by
            ' several lines is checked only once, with its final values.
            For j = 0 To NumOfCells - 1
                If Cells(j).ContainedObject.isInitialized Then
                    Cells(j).CheckObject()
                End If
            Next
        End If
    End Sub

    Private Sub ButtonMeasUnitsNext_Click(sender As System.Object, e As System.EventArgs) Handles ButtonMeasUnitsNext.Click
        ' Stores 1 or 0 as the units flag on the cell being edited and moves on to the text entry
        ' step.
        Select Case True
            Case RadioButtonShowMeasUnits.Checked
                HolderCell.ContainedObject.ShowUnits = 1
                GroupBoxTextEntry.BringToFront()
            Case RadioButtonNotShowMeasUnits.Checked
                HolderCell.ContainedObject.ShowUnits = 0
                GroupBoxTextEntry.BringToFront()
            Case Else
                MsgBox("Please make a selection.")
        End Select
    End Sub

    Private Sub ButtonMeasUnitsPrev_Click(sender As System.Object, e As System.EventArgs) Handles ButtonMeasUnitsPrev.Click
        ' Returns to whichever step set PreviousGroupBox: Field3 after NONE, Field4, or Field5.
        PreviousGroupBox.BringToFront()
    End Sub

    Public Sub resetAllControls()
        ' Each direct child of the edit area is cast to GroupBox by the For Each, so any other
        ' control placed there throws InvalidCastException.
        For Each TopControls As GroupBox In Me.GroupBoxEditCellArea.Controls

            ' Only direct children of each group box are reset. Nested controls, NumericUpDown
            ' values and holderDef keep their values.
            For Each ChildControls As Control In TopControls.Controls
                Select Case True
                    Case TypeOf ChildControls Is RadioButton
                        CType(ChildControls, RadioButton).Checked = False
                    Case TypeOf ChildControls Is TextBox
                        CType(ChildControls, TextBox).Clear()
                End Select
            Next
        Next

        ' Main Screen Items
        Me.ButtonTextEntryCreateCell.Text = "Create Cell"
        ' Shows the text size step, the step the Back buttons of the text justification step lead
        ' to.
        Me.GroupBoxTextSize.BringToFront()

    End Sub
End Class
