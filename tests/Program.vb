Imports System.Diagnostics
Imports System.Reflection
Imports PA900_Screen_Editor

''' <summary>
''' Drives the program's own main window as a user does: cells are clicked through their mouse
''' handlers, keys go through the form, buttons are pressed, and modal dialogs are answered from a
''' Timer while the program waits on them.
''' </summary>
Friend Module Program

    ''' <summary>
    ''' Starts the program's own main window (the default instance the program's parts reach as
    ''' Form1) afresh, with the settings at their defaults unless keepSettings.
    ''' </summary>
    Function StartProgram(Optional keepSettings As Boolean = False) As Form1
        For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
            open.Dispose()
        Next
        If Not keepSettings Then PA900_Screen_Editor.My.MySettings.Default.Reset()
        PA900_Screen_Editor.My.MyProject.Forms.Form1 = Nothing
        Dim main As Form1 = PA900_Screen_Editor.My.MyProject.Forms.Form1
        main.Show()
        Pump(50)
        Return main
    End Function

    Sub Pump(milliseconds As Integer)
        Dim clock As Stopwatch = Stopwatch.StartNew()
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop While clock.ElapsedMilliseconds < milliseconds
    End Sub

    Private Sub Raise(target As Control, handler As String, args As EventArgs)
        GetType(Control).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {args})
    End Sub

    ''' <summary>A click on a cell, which its MouseUp handler takes.</summary>
    Sub Click(cell As PA900ScreenCell)
        Raise(cell, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0))
    End Sub

    ''' <summary>
    ''' A key pressed in the window: the form's ProcessCmdKey sees it first, then its KeyDown
    ''' (KeyPreview), as the message loop hands a key on.
    ''' </summary>
    Sub Press(main As Form, key As Keys)
        Dim message As Message = Message.Create(main.Handle, &H100, New IntPtr(key And Keys.KeyCode), IntPtr.Zero)
        If key = (key And Keys.KeyCode) AndAlso main.PreProcessMessage(message) Then Return
        Raise(main, "OnKeyDown", New KeyEventArgs(key))
    End Sub

    Sub Choose(button As RadioButton)
        button.Checked = True
    End Sub

    ''' <summary>Real pointer input on this display, as a user's mouse gives it.</summary>
    Sub Pointer(ParamArray steps As String())
        Dim xdotool As Process = Process.Start("xdotool", String.Join(" ", steps))
        Do Until xdotool.HasExited
            Pump(10)
        Loop
    End Sub

    Function ScreenPoint(target As Control, x As Integer, y As Integer) As String
        Dim p As Point = target.PointToScreen(New Point(x, y))
        Return p.X & " " & p.Y
    End Function

    ''' <summary>
    ''' Runs act while each modal dialog that opens is answered by the next of answers; a dialog
    ''' with no answer left is closed, and so is any still open after 15 s. Returns what each
    ''' dialog said (a message box's text, else the dialog's caption).
    ''' </summary>
    Function Answering(act As Action, ParamArray answers As Action(Of Form)()) As List(Of String)
        Dim said As New List(Of String)
        Dim pending As New Queue(Of Action(Of Form))(answers)
        Dim answered As New HashSet(Of Form)
        Dim busy As Boolean = False
        Dim clock As Stopwatch = Stopwatch.StartNew()
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                If busy Then Return
                busy = True
                If clock.ElapsedMilliseconds > 15000 Then
                    For Each stuck As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList()
                        said.Add("left open: " & stuck.Text)
                        stuck.Close()
                    Next
                End If
                For Each dialog As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal AndAlso f.Visible AndAlso Not answered.Contains(f)).ToList()
                    answered.Add(dialog)
                    Dim text As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    said.Add(If(text Is Nothing, dialog.Text, CStr(text.GetValue(dialog))))
                    If pending.Count = 0 Then dialog.Close() Else pending.Dequeue()(dialog)
                Next
                busy = False
            End Sub
        timer.Start()
        Try
            act()
            Do While pending.Count > 0 AndAlso clock.ElapsedMilliseconds < 10000
                Pump(20)
            Loop
            Pump(100)
        Finally
            timer.Dispose()
        End Try
        Return said
    End Function

    Function Button(caption As String) As Action(Of Form)
        Return Sub(dialog) dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = caption).PerformClick()
    End Function

    ''' <summary>Types the file name into a Save or Open dialog and confirms it.</summary>
    Function FileName(path As String, confirm As String) As Action(Of Form)
        Return Sub(dialog)
                   dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                   Button(confirm)(dialog)
               End Sub
    End Function

    ''' <summary>
    ''' Clicks one of the colour dialog's base colours with the pointer, hands the colour the dialog
    ''' then shows (its Red, Green and Blue boxes) to picked, and presses OK.
    ''' </summary>
    Function PickColor(picked As Action(Of Color)) As Action(Of Form)
        Return Sub(dialog)
                   Dim swatch As Control = dialog.Controls.Cast(Of Control)().First(Function(c) c.GetType().Name = "BaseColorControl").Controls(1)
                   Pointer("mousemove", ScreenPoint(swatch, swatch.Width \ 2, swatch.Height \ 2), "click 1")
                   Pump(300)
                   Dim boxes As TextBox() = dialog.Controls.OfType(Of TextBox)().ToArray()
                   picked(Color.FromArgb(CInt(boxes(3).Text), CInt(boxes(4).Text), CInt(boxes(5).Text)))
                   Button("OK")(dialog)
               End Sub
    End Function

End Module
