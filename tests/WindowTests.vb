''' <summary>
''' Checks how the form reacts without writing a script: its start-up state, the Defaults button,
''' the inputs each roof style shows, and saving and reloading the parameter file. Visibility and
''' text are read straight from the controls after each change, so each assertion reflects what the
''' handlers did at once. Parameter files go to a fresh folder, and a click with no path cancels the
''' file dialog.
''' </summary>
Public Class WindowTests

    <Fact>
    Public Sub WindowStartsOnBoardBatten()
        Using form = StartForm()
            Assert.Equal("Version 0.17  01FEB25", form.Label12.Text)
            ' There are seventeen pitch entries, indices 0 to 16, the range the other tests pick
            ' from.
            Assert.Equal(17, form.ComboBox1.Items.Count)
            ' Board and batten is the starting style: its batten fields show, while the shingle,
            ' rafter and pillar inputs stay hidden.
            Assert.True(form.TextBox4.Visible AndAlso form.TextBox3.Visible AndAlso form.TextBox15.Visible)
            Assert.False(form.TextBox1.Visible OrElse form.TextBox2.Visible OrElse form.TextBox13.Visible OrElse
                         form.TextBox23.Visible OrElse form.ComboBox2.Visible OrElse form.CheckBox1.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub DefaultsPutBackEveryValueTheySet()
        Using form = StartForm()
            ' Only these boxes are checked; boxes such as TextBox9, TextBox15 and TextBox17 are
            ' left out.
            Dim defaults = New Dictionary(Of TextBox, String) From {
                {form.TextBox3, "0.40"}, {form.TextBox4, "6.00"}, {form.TextBox5, "80.00"}, {form.TextBox6, "40.00"},
                {form.TextBox7, "1.50"}, {form.TextBox8, "1.50"}, {form.TextBox10, "6.00"}, {form.TextBox11, "7.00"},
                {form.TextBox12, "0.25"}, {form.TextBox13, "75.00"}, {form.TextBox14, "0.00"}, {form.TextBox16, "50.00"},
                {form.TextBox18, "1.20"}, {form.TextBox19, "3.00"}, {form.TextBox20, "3.00"}, {form.TextBox21, "2"},
                {form.TextBox22, "3.50"}, {form.TextBox23, "4"}, {form.TextBox24, "30.00"}, {form.TextBox25, "8.00"}}
            ' Every box is overwritten and every choice flipped, so each expected value can only
            ' come from the reset.
            For Each box In defaults.Keys
                box.Text = "9"
            Next
            form.ComboBox1.SelectedIndex = 3
            form.ComboBox2.SelectedIndex = 0
            form.RadioButton7.Checked = True
            form.CheckBox1.Checked = True
            form.CheckBox2.Checked = True
            form.CheckBox3.Checked = False

            ' With no path, any file dialog would be cancelled, and any message box is answered
            ' with OK.
            Click(form.Button5)

            For Each pair In defaults
                Assert.Equal(pair.Value, pair.Key.Text)
            Next
            ' The pitch returns to 30.00 followed by a degree sign, Chr(176).
            Assert.Equal("30.00" & Chr(176), form.ComboBox1.Text)
            Assert.Equal("2: Joists & Cross Beam", form.ComboBox2.Text)
            ' Defaults select board and batten with the bevel checked, which brings back the
            ' batten fields.
            Assert.True(form.RadioButton2.Checked AndAlso form.CheckBox3.Checked AndAlso form.TextBox4.Visible)
            Assert.False(form.RadioButton7.Checked OrElse form.CheckBox1.Checked OrElse form.CheckBox2.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub EachStyleShowsItsOwnFields()
        Using form = StartForm()
            ' The rafter style shows its run, spine and mode inputs, enables CheckBox2, and hides
            ' the width and bevel inputs.
            form.RadioButton4.Checked = True
            Assert.True({form.TextBox13, form.TextBox14, form.TextBox16, form.TextBox17, form.TextBox18, form.TextBox19,
                         form.TextBox21, form.TextBox22, form.TextBox25}.All(Function(box) box.Visible))
            Assert.True(form.ComboBox2.Visible AndAlso form.CheckBox2.Enabled AndAlso form.ComboBox1.Visible)
            Assert.False(form.TextBox5.Visible OrElse form.TextBox4.Visible OrElse form.CheckBox3.Visible)
            ' The Notes box gets a hint on measuring for rafters.
            Assert.StartsWith("When measuring for rafters", form.Notes.Text)

            form.RadioButton2.Checked = True
            Assert.True(form.TextBox4.Visible AndAlso form.TextBox3.Visible AndAlso form.TextBox15.Visible AndAlso form.TextBox5.Visible)
            Assert.False(form.TextBox13.Visible OrElse form.CheckBox2.Enabled)
            ' Leaving the rafter style clears Notes and disables CheckBox2 again.
            Assert.Equal("", form.Notes.Text)

            form.RadioButton7.Checked = True
            Assert.False(form.TextBox5.Visible OrElse form.TextBox6.Visible OrElse form.TextBox9.Visible OrElse
                         form.ComboBox1.Visible OrElse form.CheckBox3.Visible OrElse form.TextBox17.Visible)
            Assert.True({form.TextBox13, form.TextBox20, form.TextBox23, form.TextBox24, form.TextBox25}.All(Function(box) box.Visible))
            ' The pillar style relabels Label19 and Label32 and moves them, with TextBox13, to
            ' fixed points.
            Assert.Equal("Pillar Run Length", form.Label19.Text)
            Assert.Equal(New Point(586, 151), form.Label19.Location)
            Assert.Equal(New Point(677, 147), form.TextBox13.Location)
            Assert.Equal("Purlin Support Offset", form.Label32.Text)
            Assert.Equal(New Point(746, 209), form.Label32.Location)

            Dim shingleBoxes = {form.TextBox1, form.TextBox2, form.TextBox7, form.TextBox8, form.TextBox10, form.TextBox11, form.TextBox12}
            ' This joins the visible shingle boxes by name in array order, so one string compare
            ' checks which boxes show and which stay hidden.
            Dim shown = Function() String.Join(" ", shingleBoxes.Where(Function(box) box.Visible).Select(Function(box) box.Name))
            form.RadioButton5.Checked = True
            Assert.Equal("TextBox1 TextBox2 TextBox7 TextBox8 TextBox10 TextBox11", shown())
            ' The semicircle style puts Label19 back to its rafter text after the pillar layout.
            Assert.Equal("Rafter Run Length", form.Label19.Text)
            form.RadioButton6.Checked = True
            ' The diamond style adds TextBox12 to the semicircle set, the tab style keeps three
            ' boxes, and the corrugated style keeps only TextBox1.
            Assert.Equal("TextBox1 TextBox2 TextBox7 TextBox8 TextBox10 TextBox11 TextBox12", shown())
            form.RadioButton11.Checked = True
            Assert.Equal("TextBox1 TextBox2 TextBox7", shown())
            form.RadioButton3.Checked = True
            Assert.Equal("TextBox1", shown())
        End Using
    End Sub

    <Fact>
    Public Sub SaveAndReloadParameters()
        Using form = StartForm()
            form.TextBox5.Text = "55.5"
            ' A comma value and an empty box check that text is saved and reloaded as typed.
            form.TextBox9.Text = "1,5"
            form.TextBox14.Text = ""
            form.CheckBox1.Checked = True
            form.RadioButton6.Checked = True
            form.ComboBox1.SelectedIndex = 14
            form.ComboBox2.SelectedIndex = 2
            Dim pitch = form.ComboBox1.Text
            Dim mode = form.ComboBox2.Text
            Dim cfg = NewPath("roof.CFG")

            ' Button3 writes one Name|Value line per saved control.
            Click(form.Button3, cfg)

            Dim lines = File.ReadAllLines(cfg)
            ' Empty text is saved as NULL, a checked box as Checked, the checked radio as TRUE,
            ' and combo boxes by their text. TextBox13 is saved with its untouched initial 75.00.
            For Each expected In {"TextBox5|55.5", "TextBox14|NULL", "TextBox13|75.00", "CheckBox1|Checked",
                                  "CheckBox3|Checked", "RadioButton6|TRUE", "ComboBox1|" & pitch, "ComboBox2|" & mode}
                Assert.Contains(expected, lines)
            Next
            ' The Notes box and the unchecked RadioButton2 get no line.
            Assert.DoesNotContain(lines, Function(line) line.StartsWith("Notes|") OrElse line.StartsWith("RadioButton2|"))

            form.TextBox5.Text = "1"
            form.TextBox13.Text = "2"
            form.CheckBox1.Checked = False
            form.CheckBox3.Checked = False
            form.RadioButton4.Checked = True
            form.ComboBox1.SelectedIndex = 0
            form.ComboBox2.SelectedIndex = 0

            ' With no path the dialog is cancelled: the values stay, but Notes still shows a line
            ' break and then Parameters Reloaded.
            Click(form.Button4)
            Assert.Equal(vbCrLf & "Parameters Reloaded", form.Notes.Text)
            Assert.Equal("1", form.TextBox5.Text)
            Assert.True(form.RadioButton4.Checked)

            ' Reloading from the file shows no message box and restores every saved value,
            ' including the radio button and both combo texts.
            Assert.Empty(Click(form.Button4, cfg))
            Assert.Equal("55.5", form.TextBox5.Text)
            Assert.Equal("1,5", form.TextBox9.Text)
            Assert.Equal("75.00", form.TextBox13.Text)
            Assert.True(form.CheckBox1.Checked AndAlso form.CheckBox3.Checked AndAlso form.RadioButton6.Checked)
            Assert.Equal(pitch, form.ComboBox1.Text)
            Assert.Equal(mode, form.ComboBox2.Text)
            Assert.EndsWith("Parameters Reloaded", form.Notes.Text)
        End Using
    End Sub

End Class
