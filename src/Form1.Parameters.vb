' Drives a form of roof and rafter parameters: Form1_Load fills the roof-style and support-style
' lists and sets the starting RoofType and RoofAngle. The radio-button handlers show, hide,
' relabel and move input fields for each mode, and Button5_Click restores a fixed set of default
' values. Button3_Click saves every field to a plain-text CFG file and Button4_Click reloads it,
' one "Name|value" line per control matched by name, so a control's name is part of the file
' format. Several handlers set the same controls (TextBox13, TextBox25, Label19, Label32 and
' others), so the layout shown is whatever the last handler to run left behind. Both file routines
' use file number 1 and the shared OFID field for the chosen path.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when the form first loads, before any input: it fills both lists, sets the starting
    ''' roof values and places the controls that pillar mode later moves.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label12.Text = Version

        ' Each roof entry keeps a fixed layout: the type word in characters 1 to 6, " - " in 7 to
        ' 9, a five-character angle in 10 to 14, then the degree sign from Chr(176). The parse
        ' below depends on it, so new entries must keep two digits, a point and two decimals, as
        ' in "09.46".
        ComboBox1.Items.Add("Peaked - 00.00" & Chr(176) & " - Flat")
        ComboBox1.Items.Add("Peaked - 09.46" & Chr(176) & " - 2:12")
        ComboBox1.Items.Add("Peaked - 14.04" & Chr(176) & " - 3:12")
        ComboBox1.Items.Add("Peaked - 18.43" & Chr(176) & " - 4:12")
        ComboBox1.Items.Add("Peaked - 26.57" & Chr(176) & " - 6:12")
        ComboBox1.Items.Add("Peaked - 30.00" & Chr(176))
        ComboBox1.Items.Add("Peaked - 32.00" & Chr(176) & " - 5:8")
        ComboBox1.Items.Add("Peaked - 45.00" & Chr(176))
        ComboBox1.Items.Add("Peaked - 60.00" & Chr(176))

        ComboBox1.Items.Add("Sloped - 09.46" & Chr(176) & " - 2:12")
        ComboBox1.Items.Add("Sloped - 14.04" & Chr(176) & " - 3:12")
        ComboBox1.Items.Add("Sloped - 18.43" & Chr(176) & " - 4:12")
        ComboBox1.Items.Add("Sloped - 26.57" & Chr(176) & " - 6:12")
        ComboBox1.Items.Add("Sloped - 30.00" & Chr(176))
        ComboBox1.Items.Add("Sloped - 45.00" & Chr(176))
        ComboBox1.Items.Add("Sloped - 60.00" & Chr(176))
        ComboBox1.Items.Add("No Roof")

        ComboBox2.Items.Add("1: Joists Only")
        ComboBox2.Items.Add("2: Joists & Cross Beam")
        ComboBox2.Items.Add("3: Joists Cross Beam & Upright")

        ComboBox2.Text = "2: Joists & Cross Beam"
        ' ComboBox2 starts hidden; RadioButton4_CheckedChanged_1 shows it in rafter mode and hides
        ' it again when that mode is left.
        ComboBox2.Visible = False

        ' "30.00°" starts with none of "Peaked", "Sloped" or "No Roof", so the three checks below
        ' change nothing and RoofType "Peaked" with RoofAngle 30 from the next lines stand.
        ComboBox1.Text = "30.00" & Chr(176)

        RoofType = "Peaked"
        RoofAngle = 30

        ' For an entry such as "Sloped - 14.04° - 3:12", the first six characters choose the type
        ' and Mid$ from character 10 for five characters gives "14.04". "Peaked - 00.00° - Flat"
        ' gives "00.00".
        If Mid$(ComboBox1.Text, 1, 6) = "Peaked" Then
            RoofType = "Peaked"
            RoofAngle = Mid$(ComboBox1.Text, 10, 5)
        End If
        If Mid$(ComboBox1.Text, 1, 6) = "Sloped" Then
            RoofType = "Sloped"
            RoofAngle = Mid$(ComboBox1.Text, 10, 5)
        End If
        ' "No Roof" is seven characters long and has no angle field, so it is tested on seven
        ' characters and gets angle 0 directly.
        If Mid$(ComboBox1.Text, 1, 7) = "No Roof" Then
            RoofType = "No Roof"
            RoofAngle = 0
        End If

        ' These are the starting positions. RadioButton7_CheckedChanged_1 moves the same controls
        ' in pillar mode, and its unchecked branch hides them without moving them back here.
        Label31.Location = New Point(668, 179)
        TextBox20.Location = New Point(734, 176)
        Label30.Location = New Point(793, 179)
        TextBox24.Location = New Point(861, 176)
        CheckBox1.Location = New Point(620, 209)
        Label32.Location = New Point(756, 211)
        TextBox25.Location = New Point(860, 208)

    End Sub

    Private Sub TextBox17_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        End
    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click

    End Sub

    Private Sub Label20_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Shows or hides six text boxes and six labels together with the button's state.
    ''' RadioButton11, RadioButton6 and RadioButton3 switch overlapping subsets of these same
    ''' fields, so which ones stay visible depends on the handler that runs last.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton5.CheckedChanged
        If RadioButton5.Checked Then
            TextBox1.Visible = True
            TextBox2.Visible = True
            TextBox7.Visible = True
            TextBox8.Visible = True
            TextBox10.Visible = True
            TextBox11.Visible = True
            Label2.Visible = True
            Label3.Visible = True
            Label7.Visible = True
            Label15.Visible = True
            Label16.Visible = True
            Label17.Visible = True
        Else
            TextBox1.Visible = False
            TextBox2.Visible = False
            TextBox7.Visible = False
            TextBox8.Visible = False
            TextBox10.Visible = False
            TextBox11.Visible = False
            Label2.Visible = False
            Label3.Visible = False
            Label7.Visible = False
            Label15.Visible = False
            Label16.Visible = False
            Label17.Visible = False
        End If
    End Sub

    Private Sub TextBox3_TextChanged_1(sender As Object, e As EventArgs) Handles TextBox3.TextChanged

    End Sub

    Private Sub Label23_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs)
        MsgBox("This Feature Currently Not available.")
    End Sub

    Private Sub TextBox8_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub GroupBox2_Enter(sender As Object, e As EventArgs)

    End Sub

    Private Sub RadioButton10_CheckedChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub RadioButton6_CheckedChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub RadioButton8_CheckedChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub RadioButton7_CheckedChanged(sender As Object, e As EventArgs)
    End Sub

    Private Sub RadioButton9_CheckedChanged(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Button5_Click checks this button and fills TextBox3 and TextBox4 with 0.40 and 6.00, so
    ''' after a reset these fields are shown with their defaults.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked Then
            Label14.Visible = True
            Label4.Visible = True
            Label21.Visible = True
            TextBox4.Visible = True
            TextBox3.Visible = True
            TextBox15.Visible = True
        Else
            Label14.Visible = False
            Label4.Visible = False
            Label21.Visible = False
            TextBox4.Visible = False
            TextBox3.Visible = False
            TextBox15.Visible = False
        End If
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs)
        Notes.Text = ComboBox1.SelectedItem
    End Sub


    ''' <summary>
    ''' Restores defaults in one step. TextBox1, TextBox2, TextBox9, TextBox15 and TextBox17 are not
    ''' set here and keep their current text, and RoofType and RoofAngle are not touched.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        TextBox3.Text = "0.40"
        TextBox4.Text = "6.00"
        TextBox5.Text = "80.00"
        TextBox6.Text = "40.00"
        TextBox7.Text = "1.50"
        TextBox8.Text = "1.50"
        TextBox10.Text = "6.00"
        TextBox11.Text = "7.00"
        TextBox12.Text = "0.25"
        TextBox13.Text = "75.00"
        TextBox14.Text = "0.00"
        TextBox16.Text = "50.00"
        TextBox18.Text = "1.20"
        TextBox19.Text = "3.00"
        TextBox20.Text = "3.00"
        TextBox21.Text = "2"
        TextBox22.Text = "3.50"
        TextBox23.Text = "4"
        TextBox24.Text = "30.00"
        TextBox25.Text = "8.00"

        ' Uses the same "30.00°" text as Form1_Load, which matches no list entry exactly.
        ComboBox1.Text = "30.00" & Chr(176)
        ComboBox2.Text = "2: Joists & Cross Beam"
        ' Setting Checked raises RadioButton2_CheckedChanged only when the value actually changes;
        ' CheckBox3 ends ticked while CheckBox1 and CheckBox2 end clear.
        RadioButton2.Checked = True
        CheckBox1.Checked = False
        CheckBox2.Checked = False
        CheckBox3.Checked = True

    End Sub

    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub TextBox16_TextChanged(sender As Object, e As EventArgs) Handles TextBox16.TextChanged

    End Sub

    Private Sub TextBox13_TextChanged(sender As Object, e As EventArgs) Handles TextBox13.TextChanged

    End Sub

    ''' <summary>
    ''' Switches to pillar mode: it hides TextBox5, TextBox6, TextBox9, CheckBox3 and ComboBox1,
    ''' reuses TextBox13 and Label19 for a pillar run length by moving them and changing the label
    ''' text, and places Label32 and TextBox25 for a purlin offset.
    ''' </summary>
    Private Sub RadioButton7_CheckedChanged_1(sender As Object, e As EventArgs) Handles RadioButton7.CheckedChanged
        If RadioButton7.Checked Then
            TextBox5.Visible = False
            TextBox6.Visible = False
            TextBox9.Visible = False
            ' TextBox13 and Label19 also serve rafter mode, so they are moved here and moved back
            ' in the unchecked branch to (523,118) and (422,122).
            TextBox13.Location = New Point(677, 147)
            TextBox23.Visible = True
            TextBox13.Visible = True
            TextBox17.Visible = False
            TextBox20.Visible = True
            TextBox24.Visible = True
            TextBox25.Visible = True
            Label5.Visible = False
            Label6.Visible = False
            Label8.Visible = False
            Label13.Visible = False
            Label19.Text = "Pillar Run Length"
            Label19.Location = New Point(586, 151)
            Label19.Visible = True
            Label23.Visible = False
            Label32.Visible = True
            Label29.Visible = True
            Label30.Visible = True
            Label31.Visible = True
            Label32.Visible = True
            Label32.Text = "Purlin Support Offset"
            Label32.Location = New Point(746, 209)
            TextBox25.Location = New Point(855, 205)
            CheckBox1.Visible = True
            CheckBox1.Location = New Point(600, 209)
            TextBox20.Location = New Point(676, 177)
            Label31.Location = New Point(615, 181)
            Label30.Location = New Point(736, 181)
            TextBox24.Location = New Point(803, 177)
            CheckBox3.Visible = False
            ComboBox1.Visible = False
        Else
            TextBox5.Visible = True
            TextBox6.Visible = True
            TextBox9.Visible = True
            TextBox13.Visible = False
            TextBox13.Location = New Point(523, 118)
            TextBox17.Visible = False
            TextBox20.Visible = False
            TextBox23.Visible = False
            TextBox24.Visible = False
            TextBox25.Visible = False
            Label5.Visible = True
            Label6.Visible = True
            Label8.Visible = True
            Label13.Visible = True
            Label19.Visible = False
            Label19.Location = New Point(422, 122)
            Label19.Text = "Rafter Run Length"
            Label23.Visible = False
            Label29.Visible = False
            Label30.Visible = False
            Label31.Visible = False
            Label32.Visible = False
            CheckBox1.Visible = False
            CheckBox3.Visible = True
            ComboBox1.Visible = True
        End If

    End Sub

    Private Sub Label27_Click(sender As Object, e As EventArgs) Handles Label27.Click

    End Sub

    Private Sub Label26_Click(sender As Object, e As EventArgs) Handles Label26.Click

    End Sub

    ''' <summary>
    ''' Switches a smaller subset, TextBox1, TextBox2 and TextBox7 with their labels, which
    ''' RadioButton5 and RadioButton6 also set.
    ''' </summary>
    Private Sub RadioButton11_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton11.CheckedChanged
        If RadioButton11.Checked Then
            TextBox1.Visible = True
            TextBox2.Visible = True
            TextBox7.Visible = True
            Label2.Visible = True
            Label3.Visible = True
            Label7.Visible = True
        Else
            TextBox1.Visible = False
            TextBox2.Visible = False
            TextBox7.Visible = False
            Label2.Visible = False
            Label3.Visible = False
            Label7.Visible = False
        End If
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged

    End Sub

    Private Sub TextBox25_TextChanged(sender As Object, e As EventArgs) Handles TextBox25.TextChanged

    End Sub

    Private Sub TextBox14_TextChanged(sender As Object, e As EventArgs) Handles TextBox14.TextChanged

    End Sub

    Private Sub TextBox22_TextChanged(sender As Object, e As EventArgs) Handles TextBox22.TextChanged

    End Sub

    Private Sub Label25_Click(sender As Object, e As EventArgs) Handles Label25.Click

    End Sub

    Private Sub Label10_Click(sender As Object, e As EventArgs) Handles Label10.Click

    End Sub

    Private Sub TextBox11_TextChanged(sender As Object, e As EventArgs) Handles TextBox11.TextChanged

    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

    End Sub

    ''' <summary>
    ''' Switches to rafter mode: it shows TextBox13 to TextBox22 (except TextBox15 and TextBox20),
    ''' TextBox25, ComboBox2 and CheckBox2, hides CheckBox3 and the TextBox5, TextBox6 and TextBox9
    ''' group, and writes measuring advice into Notes.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged_1(sender As Object, e As EventArgs) Handles RadioButton4.CheckedChanged
        If RadioButton4.Checked Then
            TextBox5.Visible = False
            TextBox6.Visible = False
            TextBox9.Visible = False
            ' TextBox13's position and Label19's text are not set here. They show as
            ' RadioButton7_CheckedChanged_1 last left them, and its unchecked branch puts them
            ' back to the rafter layout.
            TextBox13.Visible = True
            TextBox14.Visible = True
            TextBox16.Visible = True
            TextBox17.Visible = True
            TextBox18.Visible = True
            TextBox19.Visible = True
            TextBox21.Visible = True
            TextBox22.Visible = True
            TextBox25.Visible = True
            Label32.Visible = True
            Label5.Visible = False
            Label6.Visible = False
            Label13.Visible = False
            Label19.Visible = True
            Label20.Visible = True
            Label22.Visible = True
            Label23.Visible = True
            Label24.Visible = True
            Label25.Visible = True
            Label26.Visible = True
            Label27.Visible = True
            Label28.Visible = True
            ' Label32 and TextBox25 are shared with pillar mode, which gives them a purlin text
            ' and other positions, so both are set again here each time.
            Label32.Text = "Rafter Support Offset"
            Label32.Location = New Point(736, 232)
            TextBox25.Location = New Point(848, 226)
            CheckBox2.Visible = True
            ' CheckBox2 is enabled only in this mode; the unchecked branch both hides and disables
            ' it.
            CheckBox2.Enabled = True
            CheckBox3.Visible = False
            ComboBox2.Visible = True
            Notes.Text = "When measuring for rafters, measure the outside of the short " &
                "walls (Rafter Span) and the inside of the peaked walls." &
                crlf & crlf &
                "If you use Rafter Supports and the rafters are too wide " &
                "to slip inside your building, try adding 0.25mm to your " &
                "Wall Thickness. " & crlf & crlf &
                "If a rafter spine is missing and you use the CURA slicer, " &
                "try printing on a Raft; it's a bug in the slicer."
        Else
            Label5.Visible = True
            Label6.Visible = True
            Label13.Visible = True
            TextBox5.Visible = True
            TextBox6.Visible = True
            TextBox9.Visible = True
            TextBox13.Visible = False
            TextBox14.Visible = False
            TextBox16.Visible = False
            TextBox17.Visible = False
            TextBox18.Visible = False
            TextBox19.Visible = False
            TextBox21.Visible = False
            TextBox22.Visible = False
            TextBox25.Visible = False
            Label19.Visible = False
            Label20.Visible = False
            Label22.Visible = False
            Label23.Visible = False
            Label24.Visible = False
            Label25.Visible = False
            Label26.Visible = False
            Label27.Visible = False
            Label28.Visible = False
            Label32.Visible = False
            CheckBox2.Visible = False
            CheckBox2.Enabled = False
            CheckBox3.Visible = True
            ComboBox2.Visible = False
            ' Leaving rafter mode clears Notes, which also erases any save or reload message that
            ' Button3_Click or Button4_Click wrote there.
            Notes.Text = ""

        End If

    End Sub

    Private Sub Label18_Click(sender As Object, e As EventArgs) Handles Label18.Click

    End Sub

    Private Sub Label3_Click_1(sender As Object, e As EventArgs) Handles Label3.Click

    End Sub

    Private Sub TextBox8_TextChanged_1(sender As Object, e As EventArgs) Handles TextBox8.TextChanged

    End Sub

    ''' <summary>
    ''' Switches the largest of the overlapping field sets, adding TextBox12 and Label18 to the six
    ''' fields RadioButton5 handles.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged_1(sender As Object, e As EventArgs) Handles RadioButton6.CheckedChanged
        If RadioButton6.Checked Then
            TextBox1.Visible = True
            TextBox2.Visible = True
            TextBox7.Visible = True
            TextBox8.Visible = True
            TextBox10.Visible = True
            TextBox11.Visible = True
            TextBox12.Visible = True
            Label2.Visible = True
            Label3.Visible = True
            Label7.Visible = True
            Label15.Visible = True
            Label16.Visible = True
            Label17.Visible = True
            Label18.Visible = True
        Else
            TextBox1.Visible = False
            TextBox2.Visible = False
            TextBox7.Visible = False
            TextBox8.Visible = False
            TextBox10.Visible = False
            TextBox11.Visible = False
            TextBox12.Visible = False

            Label2.Visible = False
            Label3.Visible = False
            Label7.Visible = False
            Label15.Visible = False
            Label16.Visible = False
            Label17.Visible = False
            Label18.Visible = False


        End If
    End Sub

    Private Sub CheckBox3_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox3.CheckedChanged

    End Sub

    Private Sub TextBox9_TextChanged(sender As Object, e As EventArgs) Handles TextBox9.TextChanged

    End Sub

    ''' <summary>
    ''' Switches only TextBox1 and Label2, which every other field-set handler above also sets.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        If RadioButton3.Checked Then
            Label2.Visible = True
            TextBox1.Visible = True

        Else
            Label2.Visible = False
            TextBox1.Visible = False
        End If
    End Sub
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged

    End Sub

    Private Sub RadioButton4_CheckedChanged(sender As Object, e As EventArgs)
        If RadioButton4.Checked Then
            TextBox1.Visible = True
            TextBox2.Visible = True
            TextBox7.Visible = True
            TextBox11.Visible = True
            Label2.Visible = True
            Label3.Visible = True
            Label7.Visible = True
            Label15.Visible = True
        Else
            TextBox1.Visible = False
            TextBox2.Visible = False
            TextBox7.Visible = False
            TextBox11.Visible = False
            Label2.Visible = False
            Label3.Visible = False
            Label7.Visible = False
            Label15.Visible = False
        End If
    End Sub

    Private Sub TextBox5_TextChanged(sender As Object, e As EventArgs) Handles TextBox5.TextChanged
    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click

    End Sub
    Private Sub TextBox7_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub TextBox10_TextChanged(sender As Object, e As EventArgs)

    End Sub


    ''' <summary>
    ''' Writes the form's state to a CFG text file, one "Name|value" line per control, in this
    ''' order: text boxes, check boxes, the checked radio buttons of each group box, then combo
    ''' boxes. Only controls placed directly on the form are included, plus the radio buttons inside
    ''' those group boxes; Button4_Click reads the same format back.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' With OverwritePrompt off, choosing an existing file asks no confirmation, and
        ' OpenMode.Output below replaces its contents.
        SaveFileDialog1.OverwritePrompt = False
        SaveFileDialog1.FileName = "*.CFG"
        SaveFileDialog1.DefaultExt = "CFG"
        SaveFileDialog1.AddExtension = True
        SaveFileDialog1.Filter = "CFG|*.CFG"

        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

        ' OFID keeps the chosen full path, which the Notes message shows at the end.
        OFID = SaveFileDialog1.FileName

        ' File number 1 is also used by Button4_Click; here it is closed only by FileClose(1) at
        ' the end of this method.
        FileOpen(1, OFID, OpenMode.Output)

        ' Notes is cleared first and skipped in the loop, so its message text is never saved as a
        ' parameter.
        Notes.Text = ""
        Dim TextLine As String

        For Each tb As TextBox In Me.Controls.OfType(Of TextBox)
            If tb.Name = "Notes" Then Continue For
            TextLine = tb.Text
            ' An empty field is written as NULL, which Button4_Click reads back as empty.
            If Len(TextLine) = 0 Then TextLine = "NULL"
            PrintLine(1, tb.Name & "|" & TextLine)
        Next

        For Each cb As CheckBox In Me.Controls.OfType(Of CheckBox)
            ' Example: a ticked CheckBox3 gives the line "CheckBox3|Checked".
            If cb.Checked Then TextLine = "Checked" Else TextLine = "Unchecked"

            PrintLine(1, cb.Name & "|" & TextLine)
        Next

        For Each gbox As GroupBox In Me.Controls.OfType(Of GroupBox)

            ' The loop variable is typed RadioButton, so each control directly inside a form-level
            ' group box must be a radio button for the cast to succeed. Only checked buttons are
            ' written, as "RadioButton2|TRUE"; unchecked ones give no line.
            For Each rbut As RadioButton In gbox.Controls
                If rbut.Checked Then PrintLine(1, rbut.Name & "|" & "TRUE")

            Next

        Next

        For Each cbBox As ComboBox In Me.Controls.OfType(Of ComboBox)
            ' Combo box text is written as is, with no NULL marker, so an empty Text gives a line
            ' such as "ComboBox2|", which reads back as empty.
            PrintLine(1, cbBox.Name & "|" & cbBox.Text)
        Next

        Notes.Text = "Parameters Saved To " & OFID
        FileClose(1)
    End Sub


    ''' <summary>
    ''' Reads a CFG file in the format Button3_Click writes and applies each line to the form
    ''' control with the same name, choosing the kind of control from the name's prefix.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim TextLine As String = ""
        Dim Lfield As String = ""
        Dim Rfield As String = ""
        Dim Separator As String = "|"
        Dim SeparatorPos As Integer

        Notes.Text = ""

        OpenFileDialog1.FileName = "*.CFG"
        ' The dialog result is not checked. After a cancel, FileName keeps its preset "*.CFG", so
        ' whether anything loads rests only on FileExists for the path in OFID.
        OpenFileDialog1.ShowDialog()
        OFID = OpenFileDialog1.FileName

        If My.Computer.FileSystem.FileExists(OFID) = True Then

            FileOpen(1, OFID, OpenMode.Input)

            ' Each line is applied as soon as it is read. Controls with no line in the file keep
            ' their current state.
            While EOF(1) = False
                ' Reads a whole line, so a value containing a comma stays in one piece.
                TextLine = LineInput(1)

                ' Splits at the first "|" only, so any later "|" stays in the value.
                ' "TextBox3|0.40" gives SeparatorPos 9, Lfield "TextBox3" and Rfield "0.40". Values
                ' longer than 999 characters are cut.
                SeparatorPos = InStr(TextLine, Separator)
                If SeparatorPos > 0 Then
                    Lfield = Mid$(TextLine, 1, (SeparatorPos - 1))
                    Rfield = Mid$(TextLine, SeparatorPos + 1, 999)
                Else
                    MsgBox("Illegal Configuration Input Line" & TextLine)
                End If

                '----------------------------------------------------
                If Mid$(Lfield, 1, 7) = "TextBox" Then

                    ' Only text boxes placed directly on the form are searched, and a name with no
                    ' match is ignored. Setting Text raises that box's TextChanged handler.
                    For Each tb As TextBox In Me.Controls.OfType(Of TextBox)
                        If tb.Name = Lfield Then
                            ' Button3_Click writes an empty field as NULL.
                            If Rfield = "NULL" Then tb.Text = "" Else tb.Text = Rfield
                        End If
                    Next
                End If

                ' A value other than "Checked" or "Unchecked" leaves the box as it was.
                If Mid$(Lfield, 1, 8) = "CheckBox" Then

                    For Each cb As CheckBox In Me.Controls.OfType(Of CheckBox)

                        If cb.Name = Lfield Then
                            If Rfield = "Checked" Then cb.Checked = True
                            If Rfield = "Unchecked" Then cb.Checked = False
                        End If
                    Next
                End If

                ' Only "TRUE" is acted on, since Button3_Click writes only checked buttons.
                ' Checking one raises its CheckedChanged handler, so the pillar or rafter layout
                ' switches of RadioButton7 and RadioButton4 run during the load, after the text
                ' and check box lines written before them.
                If Mid$(Lfield, 1, 11) = "RadioButton" Then


                    For Each gbx As GroupBox In Me.Controls.OfType(Of GroupBox)
                        For Each rbn As RadioButton In gbx.Controls
                            If rbn.Name = Lfield Then
                                If Rfield = "TRUE" Then rbn.Checked = True
                            End If
                        Next
                    Next
                End If

                ' The value goes in as Text, so a roof entry such as "Sloped - 14.04° - 3:12"
                ' comes back as text; RoofType and RoofAngle are not updated here.
                If Mid$(Lfield, 1, 8) = "ComboBox" Then

                    For Each cbb As ComboBox In Me.Controls.OfType(Of ComboBox)
                        If cbb.Name = Lfield Then
                            cbb.Text = Rfield
                        End If
                    Next
                End If

            End While

            FileClose(1)
        End If
        ' Runs whether or not a file was read. If checking RadioButton4 during the load wrote its
        ' advice into Notes, this message is appended after that text; otherwise Notes starts with
        ' the crlf.
        Notes.Text = Notes.Text & crlf & "Parameters Reloaded"
    End Sub

End Class
