' Pushes live edits from the form's field-selection groups, numeric spinners, unit toggle and text
' box into the screen cells as the user makes them. Each handler returns at once while
' UpdateInProgress is set, then walks Cells and acts only on cells that are activated and whose
' contained object is initialized. The four field groups and the end spinner write one part of
' holderDef, call UpdateDataDef, then call CheckObject on the cell. The unit and text handlers
' write straight to the contained object before calling CheckObject. Choosing NONE in the second,
' third or fourth group clears that field and every later one up to Field5.
Option Explicit On
Imports System.Drawing.Printing
Imports NationalInstruments.NI4882
Imports System.Runtime.InteropServices.Marshal

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Explicit values keep each connection kind's number stable even if the members are reordered.
    ''' </summary>
    Public Enum ConnectionTypes
        RS232 = 0
        ENET = 1
        GPIB = 2
        USB = 3
    End Enum

    ''' <summary>
    ''' Five string parts held as a value type, so assigning an instance copies every part rather
    ''' than sharing it.
    ''' </summary>
    Private Structure DataDef
        Public Field1 As String
        Public Field2 As String
        Public Field3 As String
        Public Field4 As String
        Public Field5 As String
    End Structure


    ''' <summary>
    ''' Records the text of whichever Field1 button is checked. That button is found by scanning the
    ''' group rather than by using sender, so the result is the same whichever button raised the
    ''' event. The write happens inside the cell loop. With no activated, initialized cell,
    ''' holderDef is left unchanged; with several, each one gets UpdateDataDef and CheckObject in
    ''' turn.
    ''' </summary>
    Private Sub RadioButtonField1Sel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonField1Sel1.CheckedChanged, RadioButtonField1Sel2.CheckedChanged, RadioButtonField1Sel3.CheckedChanged, RadioButtonField1Sel4.CheckedChanged, RadioButtonField1Sel5.CheckedChanged, RadioButtonField1Sel6.CheckedChanged, RadioButtonField1Sel7.CheckedChanged, RadioButtonField1Sel8.CheckedChanged, RadioButtonField1Sel9.CheckedChanged, RadioButtonField1Sel10.CheckedChanged, RadioButtonField1Sel11.CheckedChanged, RadioButtonField1Sel12.CheckedChanged, RadioButtonField1Sel13.CheckedChanged, RadioButtonField1Sel14.CheckedChanged, RadioButtonField1Sel15.CheckedChanged, RadioButtonField1Sel16.CheckedChanged, RadioButtonField1Sel17.CheckedChanged, RadioButtonField1Sel18.CheckedChanged, RadioButtonField1Sel19.CheckedChanged
        ' While UpdateInProgress is True, control changes are not pushed to any cell.
        If UpdateInProgress Then Exit Sub
        For Each ctrl As Control In GroupBoxField1.Controls
            If TypeOf ctrl Is RadioButton Then
                Dim rbtn As RadioButton
                rbtn = ctrl
                If rbtn.Checked Then
                    For Each cell As PA900ScreenCell In Cells
                        If cell.isActivated Then
                            If cell.ContainedObject.isInitialized Then
                                holderDef.Field1 = rbtn.Text
                                UpdateDataDef()
                                cell.CheckObject()
                            End If
                        End If
                    Next
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Also bound to the two spinners, so changing either number re-reads the checked button and
    ''' rebuilds Field2 with the current spinner value.
    ''' </summary>
    Private Sub RadioButtonField2Sel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonField2Sel1.CheckedChanged, RadioButtonField2Sel2.CheckedChanged, RadioButtonField2Sel3.CheckedChanged, RadioButtonField2Sel4.CheckedChanged, RadioButtonField2Sel5.CheckedChanged, RadioButtonField2NONE.CheckedChanged, NumericUpDownField2A.ValueChanged, NumericUpDownField2CH.ValueChanged
        If UpdateInProgress Then Exit Sub
        For Each ctrl As Control In GroupBoxField2.Controls
            If TypeOf ctrl Is RadioButton Then
                Dim rbtn As RadioButton
                rbtn = ctrl
                If rbtn.Checked Then
                    For Each cell As PA900ScreenCell In Cells
                        If cell.isActivated Then
                            If cell.ContainedObject.isInitialized Then
                                holderDef.Field2 = rbtn.Text
                                ' For Sel1 the CH spinner value is appended to the button text, so
                                ' a value of 3 gives that text followed by "3", and Field3 is
                                ' cleared. Sel2 appends the A spinner value but keeps Field3.
                                If rbtn Is RadioButtonField2Sel1 Then 'CH(x)
                                    holderDef.Field2 = holderDef.Field2 & NumericUpDownField2CH.Value.ToString
                                    holderDef.Field3 = ""
                                ElseIf rbtn Is RadioButtonField2Sel2 Then 'A(x)
                                    holderDef.Field2 = holderDef.Field2 & NumericUpDownField2A.Value.ToString
                                End If
                                ' NONE empties Field2 through Field5 together, overriding the text
                                ' assigned just above.
                                If rbtn Is RadioButtonField2NONE Then
                                    holderDef.Field2 = ""
                                    holderDef.Field3 = ""
                                    holderDef.Field4 = ""
                                    holderDef.Field5 = ""
                                End If
                                UpdateDataDef()
                                cell.CheckObject()
                            End If
                        End If
                    Next
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' The checked button's text becomes Field3, found by scanning the group as in the other field
    ''' handlers. NONE then blanks Field3 and both later fields.
    ''' </summary>
    Private Sub RadioButtonField3Sel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonField3Sel1.CheckedChanged, RadioButtonField3Sel2.CheckedChanged, RadioButtonField3Sel3.CheckedChanged, RadioButtonField3Sel4.CheckedChanged, RadioButtonField3Sel5.CheckedChanged, RadioButtonField3Sel6.CheckedChanged, RadioButtonField3Sel7.CheckedChanged, RadioButtonField3Sel8.CheckedChanged, RadioButtonField3Sel9.CheckedChanged, RadioButtonField3Sel10.CheckedChanged, RadioButtonField3Sel11.CheckedChanged, RadioButtonField3Sel12.CheckedChanged, RadioButtonField3Sel13.CheckedChanged, RadioButtonField3Sel14.CheckedChanged, RadioButtonField3Sel15.CheckedChanged, RadioButtonField3Sel16.CheckedChanged, RadioButtonField3NONE.CheckedChanged
        If UpdateInProgress Then Exit Sub
        For Each ctrl As Control In GroupBoxField3.Controls
            If TypeOf ctrl Is RadioButton Then
                Dim rbtn As RadioButton
                rbtn = ctrl
                If rbtn.Checked Then
                    For Each cell As PA900ScreenCell In Cells
                        If cell.isActivated Then
                            If cell.ContainedObject.isInitialized Then
                                holderDef.Field3 = rbtn.Text
                                If rbtn Is RadioButtonField3NONE Then
                                    holderDef.Field3 = ""
                                    holderDef.Field4 = ""
                                    holderDef.Field5 = ""
                                End If
                                UpdateDataDef()
                                cell.CheckObject()
                            End If
                        End If
                    Next
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Also bound to the four Field4 spinners, so editing any of them rebuilds Field4 from
    ''' whichever button is checked, even when that button does not use the edited spinner.
    ''' </summary>
    Private Sub RadioButtonField4Sel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonField4Sel1.CheckedChanged, RadioButtonField4Sel2.CheckedChanged, RadioButtonField4Sel3.CheckedChanged, RadioButtonField4Sel4.CheckedChanged, RadioButtonField4Sel5.CheckedChanged, RadioButtonField4Sel6.CheckedChanged, RadioButtonField4Sel7.CheckedChanged, RadioButtonField4Sel8.CheckedChanged, RadioButtonField4Sel9.CheckedChanged, RadioButtonField4Sel10.CheckedChanged, RadioButtonField4Sel11.CheckedChanged, RadioButtonField4Sel12.CheckedChanged, RadioButtonField4Sel13.CheckedChanged, RadioButtonField4Sel14.CheckedChanged, RadioButtonField4Sel15.CheckedChanged, RadioButtonField4Sel16.CheckedChanged, RadioButtonField4Sel17.CheckedChanged, RadioButtonField4Sel18.CheckedChanged, RadioButtonField4Sel19.CheckedChanged, RadioButtonField4Sel20.CheckedChanged, RadioButtonField4Sel21.CheckedChanged, RadioButtonField4Sel22.CheckedChanged, RadioButtonField4Sel23.CheckedChanged, RadioButtonField4Sel24.CheckedChanged, RadioButtonField4NONE.CheckedChanged, NumericUpDownField4H.ValueChanged, NumericUpDownField4P.ValueChanged, NumericUpDownField4Percent.ValueChanged, NumericUpDownField4PercentS.ValueChanged
        If UpdateInProgress Then Exit Sub
        For Each ctrl As Control In GroupBoxField4.Controls
            If TypeOf ctrl Is RadioButton Then
                Dim rbtn As RadioButton
                rbtn = ctrl
                If rbtn.Checked Then
                    For Each cell As PA900ScreenCell In Cells
                        If cell.isActivated Then
                            If cell.ContainedObject.isInitialized Then
                                holderDef.Field4 = rbtn.Text
                                ' Sel13, Sel14, Sel23 and Sel24 append a spinner value. Sel13,
                                ' Sel23 and Sel24 also set the lowest value allowed by the Field5
                                ' end spinner, so a value of 40 makes 40 its minimum. Raising
                                ' Minimum above the end spinner's current value pushes that value
                                ' up, which raises its ValueChanged event and so runs the Field5
                                ' handler.
                                If rbtn Is RadioButtonField4Sel13 Then 'H (cursor comes after)
                                    holderDef.Field4 = holderDef.Field4 & NumericUpDownField4H.Value.ToString
                                    NumericUpDownField5EndH.Minimum = NumericUpDownField4H.Value
                                ElseIf rbtn Is RadioButtonField4Sel14 Then 'P (cursor comes after)
                                    holderDef.Field4 = holderDef.Field4 & NumericUpDownField4P.Value.ToString
                                ElseIf rbtn Is RadioButtonField4Sel23 Then 'percent (cursor comes before)
                                    holderDef.Field4 = holderDef.Field4 & NumericUpDownField4Percent.Value.ToString
                                    NumericUpDownField5EndH.Minimum = NumericUpDownField4Percent.Value
                                ElseIf rbtn Is RadioButtonField4Sel24 Then 'percent (cursor comes before)
                                    holderDef.Field4 = holderDef.Field4 & NumericUpDownField4PercentS.Value.ToString
                                    NumericUpDownField5EndH.Minimum = NumericUpDownField4PercentS.Value
                                Else
                                    holderDef.Field5 = ""
                                End If
                                ' Checked after the branch above, so NONE always ends with both
                                ' Field4 and Field5 empty.
                                If rbtn Is RadioButtonField4NONE Then
                                    holderDef.Field4 = ""
                                    holderDef.Field5 = ""
                                End If
                                UpdateDataDef()
                                cell.CheckObject()
                            End If
                        End If
                    Next
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Stores the end spinner's number as the Field5 text for each activated, initialized cell.
    ''' Unlike the other handlers, it skips Nothing entries in Cells.
    ''' </summary>
    Private Sub NumericUpDownField5EndH_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDownField5EndH.ValueChanged
        If UpdateInProgress Then Exit Sub
        For Each cell As PA900ScreenCell In Cells
            If Not cell Is Nothing Then
                If cell.isActivated Then
                    If cell.ContainedObject.isInitialized Then
                        holderDef.Field5 = NumericUpDownField5EndH.Value.ToString
                        UpdateDataDef()
                        cell.CheckObject()
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Both buttons share this handler. ShowUnits is set to 1 when the show button is checked and
    ''' to 0 otherwise, so the result depends only on the final checked state, whichever button
    ''' fired.
    ''' </summary>
    Private Sub RadioButtonMeasUnits_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButtonNotShowMeasUnits.CheckedChanged, RadioButtonShowMeasUnits.CheckedChanged
        If UpdateInProgress Then Exit Sub
        For Each cell As PA900ScreenCell In Cells
            If cell.isActivated Then
                If cell.ContainedObject.isInitialized Then
                    If RadioButtonShowMeasUnits.Checked Then
                        cell.ContainedObject.ShowUnits = 1
                    Else
                        cell.ContainedObject.ShowUnits = 0
                    End If

                    cell.CheckObject()
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies the whole text box into the Text of each activated, initialized cell's object on
    ''' every text change, then calls CheckObject on that cell.
    ''' </summary>
    Private Sub TextBoxTextEntry_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxTextEntry.TextChanged
        If UpdateInProgress Then Exit Sub
        For Each cell As PA900ScreenCell In Cells
            If cell.isActivated Then
                If cell.ContainedObject.isInitialized Then
                    cell.ContainedObject.Text = TextBoxTextEntry.Text
                    cell.CheckObject()
                End If
            End If
        Next
    End Sub

End Class
