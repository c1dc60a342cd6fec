Imports System.Drawing.Imaging
Imports System.IO
Imports Microsoft.Expression
Imports WMPLib
Partial Public Class Mainscreen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the font dialog, syncs the size dropdown to the chosen size, copies the font to the
    ''' follow label and then switches to Text mode by calling the text button's handler directly.
    ''' The dialog result is not checked, so Cancel keeps whatever font the dialog already held.
    ''' </summary>
    Private Sub Whiteboard_fontpicker_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WhiteBoard_FontSelector_btn.Click
        Dim FontPickerForm As Integer
        Dim tempMem As String
        Dim Errorhandl As Exception
        Dim Errorhandl1 As Exception
        Dim Errorhandl2 As Exception
        Dim Errorhandl3 As Exception

        Try
            With Whiteboard_FontDialog
                .ShowDialog()
                ' The size is rounded to a whole number and held as text so it can be compared
                ' with the dropdown's item strings; for example 12.25 rounds to 12 and becomes
                ' "12". Math.Round rounds halves to even, so 10.5 gives "10".
                tempMem = Math.Round(.Font.Size)
                ' Selects indices 0 to 15 in turn and stops on the first item whose text equals
                ' the rounded size. If none matches, index 15 stays selected; if the dropdown
                ' holds fewer than 16 items, selecting past the end throws and the catch leaves
                ' the last valid index selected.
                For i = 0 To 15
                    Whiteboard_fontsize_dropdown.SelectedIndex = i
                    If Whiteboard_fontsize_dropdown.SelectedItem.ToString = tempMem Then Exit For
                Next
            End With
        Catch ex As Exception
            Errorhandl = ex
        End Try

        Try
            ' Sits in its own Try so the label still takes the dialog font when the size sync
            ' above fails.
            WhiteBoardTextFollow_label.Font = Whiteboard_FontDialog.Font
        Catch ex4 As Exception
            Errorhandl1 = ex4
        End Try

        Try
            ' Reuses the text button's handler to set the mode to Text and refresh the follow
            ' label's font, then moves focus to that button.
            Whiteboard_text_btn_Click(Whiteboard_text_btn, e)
            Whiteboard_text_btn.Focus()
        Catch ex As Exception
            Errorhandl2 = ex
        End Try
    End Sub


    Private Sub whiteboard_paste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles whiteboard_paste.Click
        Dim ErrorHandl As Exception

        Try
            ' Only an image on the clipboard replaces the background; any other clipboard content
            ' leaves the board unchanged. The drawing layer in whiteboard.Image is not touched, so
            ' existing strokes stay over the new picture.
            If Clipboard.ContainsImage Then whiteboard.BackgroundImage = Clipboard.GetImage
        Catch ex As Exception
            ErrorHandl = ex
        End Try
    End Sub

    Private Sub whiteboard_open_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles whiteboard_open_btn.Click
        Dim ErrorHandl As Exception
        Dim ErrorHandl1 As Exception
        Dim ErrorHandl2 As Exception
        Dim ErrorHandl3 As Exception

        'Parameter to chekc to see if mouse has moved into whiteboard - do not proceed if mouse has entered
        Try
            ' Opening, saving, New, Erase and the clear-text button all return early while
            ' WhiteBoardHasEntered is 1, the flag MouseEnter sets and MouseLeave clears.
            If WhiteBoardHasEntered = 1 Then Exit Sub
        Catch ex As Exception
            ErrorHandl = ex
        End Try

        Try
            ' The filter lists the accepted raster extensions; clearing FileName stops the dialog
            ' from proposing the last file picked.
            WhiteBoard_FileOpenDialog.Filter = "Bitmap Files (*)|*.bmp;*.gif;*.jpg;*.png;*.tif"
            WhiteBoard_FileOpenDialog.FileName = ""
        Catch ex As Exception
            ErrorHandl1 = ex
            ' Only a failure in this dialog setup reaches here, reported with the step code WBRO1.
            Call errorhandling.ErrorHandler("WBRO1")
        End Try

        Try
            With WhiteBoard_FileOpenDialog
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    'Load image into the whiteboard background
                    Dim oldBackground As System.Drawing.Image = whiteboard.BackgroundImage
                    ' The new picture is assigned before the old one is disposed so the control
                    ' never holds a disposed image. Image.FromFile keeps the chosen file open for
                    ' as long as the loaded image lives; an unreadable file throws here, leaving
                    ' the old background in place, and is reported as WBRO2.
                    whiteboard.BackgroundImage = System.Drawing.Image.FromFile(.FileName)
                    If oldBackground IsNot Nothing Then oldBackground.Dispose()
                    Try
                    Catch ex1 As Exception
                        ErrorHandl2 = ex1
                    End Try
                Else
                    ' Cancel leaves the background exactly as it was.
                    Exit Sub
                End If
            End With
        Catch ex As Exception
            ErrorHandl3 = ex
            Call errorhandling.ErrorHandler("WBRO2")
        End Try
    End Sub

    Private Sub whiteboard_saveas_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles whiteboard_saveas_btn.Click

        Dim ErrorHandl0 As Exception
        Dim ErrorHandl As Exception
        Dim ErrorHandl1, ErrorHandl2 As Exception

        Try
            If WhiteBoardHasEntered = 1 Then Exit Sub
        Catch ex As Exception
            ErrorHandl0 = ex
        End Try
        Try
            ' Clearing FileName keeps the dialog from offering the previous save name.
            whiteboard_SaveFileDialog.FileName = ""
        Catch ex As Exception
            ErrorHandl = ex
        End Try
        Try
            ' WhiteBoardSave writes JPEG, so the dialog offers .jpg.
            whiteboard_SaveFileDialog.Filter = "Whiteboard Image (*.jpg)|*.jpg"
            whiteboard_SaveFileDialog.Title = "Save the Whiteboard"
        Catch ex As Exception
            ErrorHandl1 = ex
            Call errorhandling.ErrorHandler("WBRS1")
        End Try
        Try
            ' Only dialog setup happens in this handler; choosing the path and writing the file
            ' are left to WhiteBoardSave, and any exception it lets out is reported as WBRS2.
            Call WhiteBoardSave()
        Catch ex As Exception
            ErrorHandl2 = ex
            Call errorhandling.ErrorHandler("WBRS2")
        End Try

    End Sub

    Private Sub Whitebord_new_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Whitebord_new.Click
        Dim ErrorHandl As Exception
        Dim ErrorHandl1, ErrorHandl2, ErrorHandl3, ErrorHandl4, ErrorHandl5 As Exception

        Try
            If WhiteBoardHasEntered = 1 Then Exit Sub
        Catch ex As Exception
            ErrorHandl = ex
        End Try

        Try
            ' Dropping both images blanks the control before the drawing layer is rebuilt below.
            whiteboard.Image = Nothing
            whiteboard.BackgroundImage = Nothing
        Catch ex As Exception
            ErrorHandl1 = ex
        End Try

        Try
            WhiteBoardTextEntryBox_tbox.Text = ""
        Catch ex As Exception
            ErrorHandl2 = ex
        End Try


        Try
            ' A fresh Graphics over the shared bitmap b replaces the old one, which is disposed
            ' first; MouseDown, MouseMove and MouseUp all draw through g1, so it must exist before
            ' the next stroke.
            If g1 IsNot Nothing Then g1.Dispose()
            g1 = Graphics.FromImage(b)
            ' The fill brush is kept in a field and disposed before being replaced, so repeated
            ' New clicks do not accumulate brushes.
            If WhiteboardFillBrush IsNot Nothing Then WhiteboardFillBrush.Dispose()
            WhiteboardFillBrush = New SolidBrush(Color.White)
            g1.FillRectangle(WhiteboardFillBrush, New Rectangle(0, 0, 640, 480))
        Catch ex As Exception
            ErrorHandl3 = ex
        End Try
        Try

            ' Clear sets every pixel of b to transparent, including the 640 by 480 area just
            ' filled, so the layer handed back to the control is empty and shows only strokes
            ' drawn afterwards.
            g1.Clear(Color.Transparent)
            ' Reassigning b and calling Refresh repaints the control with the cleared layer at
            ' once.
            whiteboard.Image = b
            whiteboard.Refresh()
        Catch ex As Exception
            ErrorHandl4 = ex
        End Try
        Try
        Catch ex As Exception
            ErrorHandl5 = ex
        End Try

    End Sub

    Private Sub Whiteboard_draw_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Whiteboard_draw_btn.Click
        Dim ErrorHandl As Exception

        Try
            ' The mode changes only while the pointer is outside the board; the empty branch
            ' leaves the mode as it was.
            If WhiteBoardHasEntered = 1 Then
            Else
                WhiteboardDrawState = "Freehand"
            End If
        Catch ex As Exception
            ErrorHandl = ex
        End Try
    End Sub

    Private Sub Whiteboard_text_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Whiteboard_text_btn.Click
        Dim ErrorHandl As Exception
        Dim ErrorHandl1 As Exception
        Dim ErrorHandl2 As Exception

        Try
            Focus()
        Catch ex As Exception
            ErrorHandl = ex
        End Try

        Try
            WhiteBoardTextFollow_label.Font = Whiteboard_FontDialog.Font
        Catch ex As Exception
            ErrorHandl1 = ex
        End Try
        Try
            ' Text mode is set without the pointer guard the other mode buttons use; the font
            ' picker relies on calling this handler to re-enter Text mode after a font change.
            WhiteboardDrawState = "Text"

        Catch ex As Exception
            ErrorHandl2 = ex

        End Try
    End Sub

    Private Sub whiteboard_erase_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles whiteboard_erase_btn.Click
        Dim Errorhandl As Exception

        Try
            ' Erase draws with a transparent pen in SourceCopy mode (set in MouseDown), which
            ' turns layer pixels back to transparent so whatever lies beneath the layer shows
            ' again.
            If WhiteBoardHasEntered = 1 Then Exit Sub
            WhiteboardDrawState = "Erase"
        Catch ex As Exception
            Errorhandl = ex
        End Try
    End Sub

    Private Sub whiteboard_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles whiteboard.Paint

    End Sub

    Private Sub whiteboard_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles whiteboard.MouseEnter
        'Cursor changes to match the drawing mode once the mouse has entered the displayed area

        Dim ErrorHandl As Exception
        Dim ErrorHandl1, ErrorHandl2, EnterMouseAction As Exception

        Try
            Try
                whiteboard.Focus()
            Catch ex As Exception
                ErrorHandl = ex
            End Try

            Try
                ' Marks the pointer as over the board; the toolbar handlers test this flag to
                ' refuse changes, and the key handlers test it before editing text.
                WhiteBoardHasEntered = 1
            Catch ex As Exception
                ErrorHandl1 = ex
            End Try


            ' The cursor follows the current mode each time the pointer enters, with the three
            ' shape modes sharing the cross and unknown modes getting the default. In Text mode
            ' the follow label also appears and takes the colour box's colour at this moment, so a
            ' colour picked later shows on the label only after the next entry.
            Select Case WhiteboardDrawState
                Case Is = "Freehand"
                    whiteboard.Cursor = Cursors.Cross
                Case Is = "Text"
                    whiteboard.Cursor = Cursors.IBeam
                    WhiteBoardTextFollow_label.Visible = True
                    WhiteBoardTextFollow_label.ForeColor = whiteboard_colorbox.BackColor
                Case Is = "Erase"
                    whiteboard.Cursor = Cursors.Hand
                Case Is = "Circle"
                    whiteboard.Cursor = Cursors.Cross
                Case Is = "Square"
                    whiteboard.Cursor = Cursors.Cross
                Case Is = "Line"
                    whiteboard.Cursor = Cursors.Cross
                Case Else
                    whiteboard.Cursor = Cursors.Default
            End Select
        Catch ex As Exception
            EnterMouseAction = ex
        End Try

    End Sub

    Private Sub whiteboard_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles whiteboard.MouseLeave
        'parameter to indicate that mouse has left area and does not need text to follow the 
        'mouse

        Dim ErrorHandl As Exception
        Dim ErrorHandl1 As Exception

        Try
            ' Clearing whiteboardHasClicked stops MouseMove from drawing and keeps MouseUp from
            ' placing text until a new press sets it again.
            WhiteBoardHasEntered = 0
        Catch ex As Exception
            ErrorHandl = ex
        End Try
        Try
            whiteboardHasClicked = 0
            ' The form's cursor is reset while the board keeps the cursor MouseEnter gave it;
            ' hiding the follow label means it only appears over the board.
            Me.Cursor = Cursors.Arrow
            WhiteBoardTextFollow_label.Visible = False
        Catch ex As Exception
            ErrorHandl1 = ex
        End Try

    End Sub

    ''' <summary>
    ''' Starts a press: records the start point in board coordinates, builds this stroke's pen from
    ''' the current colour and width, sets g1's compositing for the mode and, for shape modes with
    ''' the left button, marks a drag. MouseMove and MouseUp read all of this state.
    ''' </summary>
    Private Sub whiteboard_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles whiteboard.MouseDown

        Dim ErrorHandl0 As Exception
        Dim ErrorHandl4 As Exception
        Dim ErrorHandl1 As Exception
        Dim ErrorHandl2 As Exception


        'If whiteboard has been clicked then the flag will be set.
        Try
            ' Whiteboardx1/y1 stay fixed as the start corner for shapes and lines, but MouseMove
            ' advances them as the last point of freehand and erase strokes.
            Whiteboardx1 = e.X
            Whiteboardy1 = e.Y
        Catch ex As Exception
            ErrorHandl0 = ex
        End Try
        Try
            Whiteboardx1Sizer = 0
            Whiteboardy1Sizer = 0
        Catch ex As Exception
            ErrorHandl4 = ex
        End Try
        Try
            whiteboardHasClicked = 1
            ' The pen takes the colour box and the width slider; Erase wipes the layer back to transparent.
            WhiteboardCurrentPen = New Pen(whiteboard_colorbox.BackColor, WhiteBoard_PenWidth_slider.Value)
            ' Erase swaps the colour for transparent, and SourceCopy makes g1 write that
            ' transparent value over existing pixels instead of blending it, which would leave
            ' them unchanged; every other mode blends with SourceOver. The mode is set on each
            ' press because g1 is shared by all modes.
            If WhiteboardDrawState = "Erase" Then WhiteboardCurrentPen.Color = Color.Transparent
            g1.CompositingMode = IIf(WhiteboardDrawState = "Erase", Drawing2D.CompositingMode.SourceCopy, Drawing2D.CompositingMode.SourceOver)
        Catch ex As Exception
            'This is the commencment flag in collecting two points for the start of the line drawing
            'when drawing triangles,lines and square.

            ErrorHandl1 = ex
        End Try
        Try
            ' Only a left-button press in Square, Circle or Line mode starts a drag, and MouseUp
            ' draws a shape only when this flag is set, so other buttons draw nothing in those
            ' modes.
            If e.Button = Windows.Forms.MouseButtons.Left And (WhiteboardDrawState = "Square" Or _
                                                          WhiteboardDrawState = "Circle" Or _
                                                          WhiteboardDrawState = "Line") Then
                whiteboardisDrag = True
                Dim w As Control
                w = CType(sender, Control)
                ' The start point is also kept in screen coordinates in two fields; MouseUp draws
                ' from Whiteboardx1/y1 rather than from these.
                whiteboardStartPoint = w.PointToScreen(New Point(e.X, e.Y))
                whiteboardStartPoint2 = whiteboardStartPoint
            End If
        Catch ex As Exception
            ErrorHandl2 = ex
        End Try
    End Sub

    Private Sub whiteboard_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles whiteboard.MouseMove
        Dim ErrorHandl As Exception

        Try
            ' Freehand and Erase strokes: one segment from the last point per move while pressed.
            If whiteboardHasClicked = 1 And (WhiteboardDrawState = "Freehand" Or WhiteboardDrawState = "Erase") Then
                ' Moving the start up to the current point after each segment is what chains the
                ' segments into one stroke; without it every segment would fan out from the press
                ' point. Invalidate queues a repaint so the new segment appears.
                g1.DrawLine(WhiteboardCurrentPen, Whiteboardx1, Whiteboardy1, e.X, e.Y)
                Whiteboardx1 = e.X
                Whiteboardy1 = e.Y
                whiteboard.Invalidate()
            End If
        Catch ex As Exception
            ErrorHandl = ex
        End Try
    End Sub

    Private Sub whiteboard_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles whiteboard.MouseUp
        Dim ErrorHandl As Exception

        Try
            ' Box, circle and line run from the press point to the release point (board coordinates);
            ' Text puts the typed text at the release point in the dialog's font.
            WhiteboardRectangle = New Rectangle(Math.Min(Whiteboardx1, e.X), Math.Min(Whiteboardy1, e.Y), Math.Abs(e.X - Whiteboardx1), Math.Abs(e.Y - Whiteboardy1))
            ' Min and Abs let a drag go in any direction: pressing at (50, 80) and releasing at
            ' (20, 100) gives a rectangle at (20, 80) that is 30 wide and 20 high. Circle draws
            ' the ellipse inscribed in the same rectangle; in Freehand mode the rectangle is built
            ' but not drawn.
            If whiteboardisDrag And WhiteboardDrawState = "Square" Then g1.DrawRectangle(WhiteboardCurrentPen, WhiteboardRectangle)
            If whiteboardisDrag And WhiteboardDrawState = "Circle" Then g1.DrawEllipse(WhiteboardCurrentPen, WhiteboardRectangle)
            If whiteboardisDrag And WhiteboardDrawState = "Line" Then g1.DrawLine(WhiteboardCurrentPen, Whiteboardx1, Whiteboardy1, e.X, e.Y)
            If whiteboardHasClicked = 1 And WhiteboardDrawState = "Text" Then
                ' The text's top-left corner goes at the release point, and the string is whatever
                ' the entry box holds at that moment, so an empty box draws nothing.
                textPoint = e.Location
                g1.DrawString(WhiteBoardTextEntryBox_tbox.Text, Whiteboard_FontDialog.Font, New SolidBrush(whiteboard_colorbox.BackColor), textPoint)
            End If
            whiteboard.Invalidate()
        Catch ex As Exception
            ErrorHandl = ex
        End Try
        ' Both flags are reset after the Try so a failed draw still ends the press.
        whiteboardHasClicked = 0
        whiteboardisDrag = False
    End Sub

    Private Sub WhiteBoardTextEntryBox_tbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WhiteBoardTextEntryBox_tbox.TextChanged
        Dim ErrorHandl As Exception

        Try
            ' Keeps the follow label's text equal to the entry box, so the label previews the
            ' string MouseUp will draw.
            WhiteBoardTextFollow_label.Text = WhiteBoardTextEntryBox_tbox.Text
        Catch ex As Exception
            ErrorHandl = ex
        End Try
    End Sub

    Private Sub whiteboard_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ErrorHandl As Exception

        Try
            ' Sets the same press flag that MouseDown sets and that MouseMove and MouseUp test.
            whiteboardHasClicked = 1
            Exit Sub
        Catch ex As Exception
            ErrorHandl = ex
        End Try


    End Sub

    Private Sub Whiteboard_circle_button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Whiteboard_circle_button.Click
        Dim ErrorHandl As Exception

        Try
            If WhiteBoardHasEntered = 1 Then
            Else
                WhiteboardDrawState = "Circle"
            End If
        Catch ex As Exception
            ErrorHandl = ex
        End Try
    End Sub

    ''' <summary>
    ''' Also handles the board's own Click, but such a click happens while WhiteBoardHasEntered is
    ''' 1, so the guard leaves the mode unchanged.
    ''' </summary>
    Private Sub Whiteboard_Box_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Whiteboard_Box_btn.Click, whiteboard.Click
        Dim ErrorHandl As Exception

        Try
            If WhiteBoardHasEntered = 1 Then
            Else
                WhiteboardDrawState = "Square"
            End If
        Catch ex As Exception
            ErrorHandl = ex
        End Try
    End Sub

    Private Sub WhiteBoard_line_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WhiteBoard_line_btn.Click
        Dim ErrorHandl As Exception

        Try
            If WhiteBoardHasEntered = 1 Then
            Else
                WhiteboardDrawState = "Line"
            End If
        Catch ex As Exception
            ErrorHandl = ex
        End Try
    End Sub

    Private Sub whiteboard_red_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles whiteboard_red_btn.Click
        Dim ErrorHandl As Exception

        Try
            ' whiteboard_colorbox.BackColor is the shared current colour: MouseDown builds the pen
            ' from it, MouseUp fills the text brush with it and MouseEnter tints the follow label
            ' with it.
            whiteboard_colorbox.BackColor = Color.Red
        Catch ex As Exception
            ErrorHandl = ex
        End Try
    End Sub

    Private Sub whiteboard_black_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles whiteboard_black_btn.Click
        Dim ErrorHandl As Exception

        Try
            whiteboard_colorbox.BackColor = Color.Black
        Catch ex As Exception
            ErrorHandl = ex
        End Try
    End Sub

    Private Sub whiteboard_blue_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles whiteboard_blue_btn.Click
        Dim ErrorHandl As Exception

        Try
            whiteboard_colorbox.BackColor = Color.Blue
        Catch ex As Exception
            ErrorHandl = ex
        End Try
    End Sub

    Private Sub whiteboard_green_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles whiteboard_green_btn.Click
        Dim ErrorHandl As Exception

        Try
            whiteboard_colorbox.BackColor = Color.Green
        Catch ex As Exception
            ErrorHandl = ex
        End Try
    End Sub

    Private Sub WhiteBoard_PenWidth_slider_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WhiteBoard_PenWidth_slider.DoubleClick
        Dim Errorhandl As Exception

        Try
            ' Double-clicking the width slider resets it to 3, the width the next press will give
            ' its pen.
            WhiteBoard_PenWidth_slider.Value = 3
        Catch ex As Exception
            Errorhandl = ex
        End Try
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim Errorhandl As Exception

        Try
            ' Clears the text being typed, but not while the pointer is over the board.
            If WhiteBoardHasEntered = 1 Then Exit Sub
            WhiteBoardTextEntryBox_tbox.Text = ""
        Catch ex As Exception
            Errorhandl = ex

        End Try
    End Sub

    Private Sub whiteboard_white_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles whiteboard_white_btn.Click
        Dim Errorhandl As Exception

        Try
            whiteboard_colorbox.BackColor = Color.White
        Catch ex As Exception
            Errorhandl = ex
        End Try
    End Sub

    Private Sub Mainscreen_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim ErrorHandl As Exception

        Try
            ' Keys edit the entry box only while the pointer is over the board in Text mode; in
            ' every other state they pass through untouched.
            If WhiteBoardHasEntered = 1 And WhiteboardDrawState = "Text" Then
                If e.KeyChar = Convert.ToChar(Keys.Back) Then
                    ' Backspace drops the last character; on an empty box Length - 1 is -1,
                    ' Substring throws and the catch leaves the text as it was.
                    WhiteBoardTextEntryBox_tbox.Text = WhiteBoardTextEntryBox_tbox.Text.Substring(0, WhiteBoardTextEntryBox_tbox.Text.Length - 1)
                ElseIf e.KeyChar = Convert.ToChar(Keys.Enter) Then
                Else
                    ' Enter falls into the empty branch above and is ignored; every other
                    ' character is appended at the end.
                    WhiteBoardTextEntryBox_tbox.Text &= e.KeyChar.ToString()
                End If
            End If
        Catch ex As Exception
            ErrorHandl = ex
        End Try
    End Sub

    Private Sub Form1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim ErrorHandl0, Errorhandl As Exception


        Try
            Try
                ' Delete behaves like Backspace, removing the last character, with the same silent
                ' catch when the box is empty.
                If e.KeyCode = Keys.Delete And WhiteBoardHasEntered = 1 And WhiteboardDrawState = "Text" Then
                    WhiteBoardTextEntryBox_tbox.Text = WhiteBoardTextEntryBox_tbox.Text.Substring(0, WhiteBoardTextEntryBox_tbox.Text.Length - 1)
                End If
            Catch ex As Exception
                ErrorHandl0 = ex
            End Try

            Try
                'Checks for function key press to activate pages
                Select Case e.KeyValue
                    Case Keys.F1
                        Call PowerPoint_tab_btn_Click(PowerPoint_tab_btn, e)
                    Case Keys.F2
                        Call Images_tab_btn_Click(Images_tab_btn, e)
                    Case Keys.F3
                        Call WebBrowser_tab_btn_Click(WebBrowser_tab_btn, e)
                    Case Keys.F4
                        Call External_Tab_Btn_Click(External_Tab_Btn, e)
                    Case Keys.F5
                        Call Whiteboard_btn_Click(Whiteboard_btn, e)
                    Case Keys.F6
                        Call Captioner_tab_btn_Click(Captioner_tab_btn, e)
                    Case Keys.F7
                        Call ViewUpload_tab_btn_Click(ViewUpload_tab_btn, e)
                    Case Keys.F8
                        Call Profile_tab_btn_Click(Profile_tab_btn, e)
                    Case Keys.F9
                        'Ensure Chat is visible otherwise TAB does not work
                        If Chat_tab_btn.Enabled = True Then
                            Call Chat_tab_btn_Click(Chat_tab_btn, e)
                        End If
                End Select
            Catch ex As Exception
                Errorhandl = ex
            End Try

            'Checks for control key press to activate pages(but only when it is OK to do so)

            If e.Modifiers = Keys.Control Then 'Automatically make value of keys CTRL+
                ' Modifiers must equal Control exactly, so Ctrl+Shift or Ctrl+Alt combinations
                ' fall through. Several letters repeat the function keys: P matches F1, I F2, B
                ' F3, E F4, W F5, C F6, V F7 and H F9.
                Select Case e.KeyCode
                    Case Keys.Left
                        ' Left and Right call the contract and expand handlers only for a VIDEO or
                        ' AUDIO profile or when SExternalVideoWindow is 1.
                        If ProfileFormat = "VIDEO" Or ProfileFormat = "AUDIO" Or SExternalVideoWindow = 1 Then Call Contractin_btn_Click(Contractin_btn, e)
                    Case Keys.Right
                        If ProfileFormat = "VIDEO" Or ProfileFormat = "AUDIO" Or SExternalVideoWindow = 1 Then Call Expandout_btn_Click(Expandout_btn, e)
                    Case Keys.C
                        Call Captioner_tab_btn_Click(Captioner_tab_btn, e)
                    Case Keys.S
                        'Ensure Profile is visible otherwise SAVE does not work
                        If Profiles.Enabled = True Then Call Profiles_Click(sender, e)
                    Case Keys.P
                        Call PowerPoint_tab_btn_Click(PowerPoint_tab_btn, e)
                    Case Keys.I
                        Call Images_tab_btn_Click(Images_tab_btn, e)
                    Case Keys.B
                        Call WebBrowser_tab_btn_Click(WebBrowser_tab_btn, e)
                    Case Keys.E
                        Call External_Tab_Btn_Click(External_Tab_Btn, e)
                    Case Keys.W
                        Call Whiteboard_btn_Click(Whiteboard_btn, e)
                    Case Keys.V
                        Call ViewUpload_tab_btn_Click(ViewUpload_tab_btn, e)
                    Case Keys.H
                        'Ensure Chat is visible otherwise TAB does not work
                        If Chat_tab_btn.Enabled = True Then
                            Call Chat_tab_btn_Click(Chat_tab_btn, e)
                        End If
                End Select
            End If

        Catch ex As Exception
            Errorhandl = ex
        End Try
    End Sub

    Private Sub ImageCopy_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageCopy_btn.Click
        Dim ErrorHandl As Exception

        Try
            ' Clears the clipboard and pauses via Sleep before placing the picture box's image;
            ' when BrowsePic holds no image SetImage throws ArgumentNullException and the failure
            ' is reported as ICPY1.
            Clipboard.Clear()
            Sleep(100)
            Clipboard.SetImage(BrowsePic.Image)
        Catch ex As Exception
            ErrorHandl = ex
            Call errorhandling.ErrorHandler("ICPY1")
        End Try
    End Sub

    Private Sub Browser_SendImage_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Browser_SendImage_btn.Click
    End Sub

    Private Sub PowerPoint_copy_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PowerPoint_copy_btn.Click
        Dim ErrorHandl0, ErrorHandl1, ErrorHandl3 As Exception

        Try
            ' Conversion and clipboard work happen inside PowerPointConvertSlidetoClipboard; any
            ' exception it lets out is reported as PPCS1.
            Call PowerPointConvertSlidetoClipboard()
        Catch ex As Exception
            ErrorHandl1 = ex
            Call errorhandling.ErrorHandler("PPCS1")
        End Try

    End Sub

    Private Sub ExternalImageClipboardCopy_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExternalImageClipboardCopy_btn.Click
        Dim ErrorHandl1 As Exception

        Try
            ' The copy itself is done by ExternalImageConverttoClipboard; any exception it lets
            ' out is reported as ECCC1.
            Call ExternalImageConverttoClipboard()
        Catch ex As Exception
            ErrorHandl1 = ex
            Call errorhandling.ErrorHandler("ECCC1")
        End Try
    End Sub


    Private Sub FlashPlay_btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FlashPlay_btn.Click

        Dim ErrorHandl1 As Exception

        Try
            ' The page path is the list box's directory joined with a backslash and
            ' flashplayer.html, then handed to StartBrowser; an exception from either step is
            ' dropped without a report.
            PreviewUri = PreviewDirListBox1.Path & "\flashplayer.html"
            StartBrowser(PreviewUri)
        Catch ex As Exception
            ErrorHandl1 = ex
        End Try

    End Sub

End Class
