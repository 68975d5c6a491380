''' <summary>
''' Drives the form through FormDriver: each test sets one roof style's inputs, clicks Create SCAD
''' File and checks the saved OpenSCAD script. The checks use exact substrings, and use CountOf to
''' tell how often a fragment occurs. Each count stands for a number of generated parts, so an
''' expected count is the part total that the inputs give. Several tests change one input and write
''' again to a fresh path, checking that the next script follows the new setting. The last test
''' checks that faulty input shows its message and leaves no file.
''' </summary>
Public Class ScadTests

    <Fact>
    Public Sub BoardBattenScriptHasHeaderPanelBattensAndBevel()
        Using form = StartForm()
            form.TextBox5.Text = "100"
            form.TextBox6.Text = "50"
            form.TextBox4.Text = "40"
            form.TextBox15.Text = "10"
            ' Index 7 of the pitch list gives the 45.00 roof angle and the 45.00 bevel asserted
            ' below.
            form.ComboBox1.SelectedIndex = 7

            Dim scad = WriteScad(form)

            Assert.Contains("//Roof Style = Board/Batten" & vbCrLf & "//Roof Type = Peaked" & vbCrLf, scad)
            Assert.Contains("//Roof Angle = 45.00" & vbCrLf, scad)
            ' The panel is width by depth by 1.00; the battens counted below stand 1.40 high, 0.40
            ' above it.
            Assert.Contains("cube ([100, 50,1.00]);", scad)
            ' 2.5 sections of 40: 10 spare on each side, less half of a 4 wide batten.
            Assert.Equal(3, CountOf(scad, "cube([4, 50, 1.40]);"))
            ' The first translate in the script places the first batten at x = 8, which is the 10
            ' spare less 2.
            Assert.StartsWith("   translate([8, 0, 0])", scad.Substring(scad.IndexOf("   translate([")))
            Assert.Contains("//ThisBevel = 45.00", scad)

            ' Clearing CheckBox3 drops the bevel polygon from the next script.
            form.CheckBox3.Checked = False
            Assert.DoesNotContain("polygon(", WriteScad(form))
        End Using
    End Sub

    <Fact>
    Public Sub FlatRoofScriptIsThePanelWithItsBevel()
        Using form = StartForm()
            form.RadioButton1.Checked = True
            form.TextBox5.Text = "30"
            form.TextBox6.Text = "20"
            form.TextBox9.Text = "2"

            Dim scad = WriteScad(form)

            Assert.Contains("//Roof Style = Flat Roof", scad)
            ' TextBox9's 2 appears as typed for the panel height, not formatted like the 1.00 of
            ' other styles.
            Assert.Contains("cube ([30, 20,2]);", scad)
            ' -1.1547 is 2 × tan 30°, the drop of a 30 degree bevel across a panel 2 thick; 2.01
            ' reaches just past the panel.
            Assert.Contains("polygon(points =[ [0, 0], [2.01, 0], [2.01, -1.1547", scad)
            form.CheckBox3.Checked = False
            scad = WriteScad(form)
            ' Turning the bevel off leaves the panel line itself unchanged.
            Assert.Contains("cube ([30, 20,2]);", scad)
            Assert.DoesNotContain("polygon(", scad)
        End Using
    End Sub

    <Fact>
    Public Sub CorrugatedScriptHasOneCorrugationEverySectionWidth()
        Using form = StartForm()
            form.RadioButton3.Checked = True
            form.TextBox5.Text = "20"
            ' TextBox1's 6 gives corrugations of radius 3, one every 6 units.
            form.TextBox1.Text = "6"

            Dim scad = WriteScad(form)

            Assert.Contains("cube ([20, 40.00,1.00]);", scad)
            ' Starting one radius in and stepping 6, the cylinders sit at 3, 9, 15 and 21. The
            ' last passes the 20 edge, so there are four, not three.
            Assert.Equal(4, CountOf(scad, "cylinder(h = 40.00, r = 3);"))
            For Each x In {3, 9, 15, 21}
                Assert.Contains("translate([" & x & ", 0, 1.00])", scad)
            Next
            ' The script also places an item at the panel's right edge, x = 20, and writes the
            ' bevel as an unformatted 30.
            Assert.Contains("translate([20, 0, 0])", scad)
            Assert.Contains("//ThisBevel = 30", scad)
        End Using
    End Sub

    <Fact>
    Public Sub TabScriptHasRectangularShingles()
        Using form = StartForm()
            form.RadioButton11.Checked = True
            form.TextBox5.Text = "20"
            form.TextBox6.Text = "10"
            form.TextBox1.Text = "5"
            form.TextBox2.Text = "8"
            form.TextBox7.Text = "0"

            ' Every shingle outline is the same 5 wide, 8 deep rectangle from its local origin, so
            ' ten matches of one literal mean ten shingles.
            Dim scad = WriteScad(form)

            ' Two rows of five, the last of each overhanging the right edge.
            Assert.Equal(10, CountOf(scad, "[0, 0], " & vbCrLf & "[ 5, 0], " & vbCrLf & "[ 5, -8], " & vbCrLf &
                                           "[ 0, -8], " & vbCrLf & "[ 0, 0] " & vbCrLf & "]);"))
            ' There is one extrusion per shingle: ten, matching the ten outlines.
            Assert.Equal(10, CountOf(scad, "linear_extrude(1.50)"))
        End Using
    End Sub

    <Fact>
    Public Sub SemiCircleAndDiamondScriptsLayShingleRows()
        Using form = StartForm()
            ' Both styles share the width 20 and depth 10 set here; their other sizes are the
            ' form's initial values.
            form.TextBox5.Text = "20"
            form.TextBox6.Text = "10"
            ' One form is reused, so the second style's script is written with only the radio
            ' button changed.
            For Each style In {form.RadioButton5, form.RadioButton6}
                style.Checked = True

                Dim scad = WriteScad(form)

                ' Width 6 with gutter 0.25 from x = -1; the second row steps back a whole width.
                Assert.Equal(11, CountOf(scad, "rotate([-7.00, 0 , 0])"))
                ' The row at y = 8 holds five shingles and the row at y = 14 holds six; together
                ' they make the eleven tilted by -7 degrees.
                Assert.Equal(5, CountOf(scad, ",8.00, 0  ])"))
                Assert.Equal(6, CountOf(scad, ",14.00, 0  ])"))
                Assert.Contains("translate([-1.00,8.00, 0  ])", scad)
                ' The second row starts at -5.50, 4.5 left of the first.
                Assert.Contains("translate([-5.50,14.00, 0  ])", scad)
                If style Is form.RadioButton5 Then
                    ' For the semicircle, (3.7764, -7.8977) lies 3 from (3, -5), as does the
                    ' bottom point (3, -8), so the lower edge is an arc of radius 3 under a
                    ' shingle 6 wide.
                    Assert.Equal(11, CountOf(scad, "[ 3.776400, -7.897700], " & vbCrLf & "[ 3.00, -8.00], "))
                Else
                    ' The diamond outline runs from its right corner (6, -5) to the bottom tip (3,
                    ' -8) and then to its left corner (0, -5).
                    Assert.Equal(11, CountOf(scad, "[ 6.00, -5.00], " & vbCrLf & "[ 3.00, -8.00], " & vbCrLf & "[ 0, -5.00], "))
                End If
            Next

            ' 21 / 6 = 3.5 whole shingles: the row still starts left of the edge.
            form.TextBox5.Text = "21"
            ' With width 21, the first row moves from -1.00 to -1.50.
            Assert.Contains("translate([-1.50,8.00, 0  ])", WriteScad(form))
        End Using
    End Sub

    <Fact>
    Public Sub RafterScriptFollowsModeSpinesAndSupports()
        Using form = StartForm()
            ' TextBox17 sets how many rafter sets are written, and ComboBox2 picks the mode
            ' checked in three stages below.
            form.RadioButton4.Checked = True
            form.TextBox17.Text = "3"
            form.CheckBox2.Checked = True
            ' Mode 0 writes only the rafter sets: no north component, support or cube, even with
            ' CheckBox2 checked.
            form.ComboBox2.SelectedIndex = 0

            Dim scad = WriteScad(form)
            Assert.Equal(3, CountOf(scad, "//Rafter Set # "))
            Assert.Equal(0, CountOf(scad, "End Of North Rafter Component"))
            Assert.Equal(0, CountOf(scad, "rafter support"))
            Assert.Equal(0, CountOf(scad, "cube(["))

            form.ComboBox2.SelectedIndex = 1
            form.TextBox21.Text = "3"
            ' Index 12 gives a sloped roof at 26.57 degrees, the angle whose tangent is 0.5.
            form.ComboBox1.SelectedIndex = 12
            scad = WriteScad(form)
            Assert.Contains("//Roof Type = Sloped" & vbCrLf, scad)
            Assert.Contains("//Roof Angle = 26.57" & vbCrLf, scad)
            Assert.Equal(3, CountOf(scad, "End Of North Rafter Component"))
            Assert.Equal(0, CountOf(scad, "//Print rafter upright"))
            Assert.Equal(3, CountOf(scad, "//Print left rafter support"))
            ' With three spines and CheckBox2 on, each set gets a north component and a left
            ' support, and the script has two cubes.
            Assert.Equal(2, CountOf(scad, "cube(["))

            form.ComboBox2.SelectedIndex = 2
            form.TextBox21.Text = "4"
            ' Mode 2 with four spines and CheckBox2 off gives an upright and two north components
            ' per set, no supports and four cubes.
            form.CheckBox2.Checked = False
            scad = WriteScad(form)
            Assert.Equal(3, CountOf(scad, "//Print rafter upright"))
            Assert.Equal(6, CountOf(scad, "End Of North Rafter Component"))
            Assert.Equal(0, CountOf(scad, "rafter support"))
            Assert.Equal(4, CountOf(scad, "cube(["))

            ' A single rafter set is placed at the origin.
            form.TextBox17.Text = "1"
            scad = WriteScad(form)
            Assert.Equal(1, CountOf(scad, "//Rafter Set # "))
            Assert.Contains("   translate([0, 0, 0])" & vbCrLf & "      rotate([90,0,0])" & vbCrLf & "      color([.5,.5,0])", scad)
        End Using
    End Sub

    <Fact>
    Public Sub PillarScriptSpreadsPillarsUnderThePurlin()
        Using form = StartForm()
            ' The run is 100 long, with four pillars 10 wide and 30 high.
            form.RadioButton7.Checked = True
            form.TextBox13.Text = "100"
            form.TextBox20.Text = "10"
            form.TextBox23.Text = "4"
            form.TextBox24.Text = "30"

            Dim scad = WriteScad(form)

            ' Spacing is (100 - 10) / (4 - 1) = 30, so the end pillars at 0 and 90 sit flush with
            ' both ends of the run.
            For Each x In {0, 30, 60, 90}
                Assert.Contains("translate([" & x & ",0,0])" & vbCrLf & "cube([10,10, 30]);", scad)
            Next
            ' The purlin is 100 long and 10 by 10 in section; it sits at z = 20, so its top meets
            ' the pillar height of 30.
            Assert.Contains("translate([0,0,20])" & vbCrLf & "cube([100,10, 10]);", scad)
            Assert.Equal(0, CountOf(scad, "support #"))

            ' CheckBox1 adds three supports on each side. No left support is numbered 1 and no
            ' right one 4, one fewer than the four pillars.
            form.CheckBox1.Checked = True
            scad = WriteScad(form)
            Assert.Equal(3, CountOf(scad, "//left support #"))
            Assert.Equal(3, CountOf(scad, "//right support #"))
            Assert.DoesNotContain("//left support #1", scad)
            Assert.DoesNotContain("//right support #4", scad)
        End Using
    End Sub

    <Fact>
    Public Sub BadInputShowsItsMessageAndWritesNoFile()
        Using form = StartForm()
            ' Every click gets the same path, and none may create the file.
            Dim scad = NewPath("bad.SCAD")
            form.TextBox5.Text = "abc"
            ' Assert.Equal compares the whole list, so each click must show exactly this one
            ' message and no other.
            Assert.Equal({"House Width Is Not numeric"}, Click(form.Button1, scad))
            form.TextBox5.Text = "80"
            form.TextBox10.Text = "x"
            Assert.Equal({"Vertical Offset Is Not numeric"}, Click(form.Button1, scad))
            form.TextBox10.Text = "6"
            ' 5 lies outside the allowed spine counts of 2 to 4.
            form.TextBox21.Text = "5"
            Assert.Equal({"Rafter Spine Count must be between 2 And 4"}, Click(form.Button1, scad))
            form.TextBox21.Text = "2"
            form.RadioButton4.Checked = True
            ' Index 16 is the last of the 17 pitch entries, and the rafter style refuses it.
            form.ComboBox1.SelectedIndex = 16
            Assert.Equal({"Rafters need a Roof Pitch"}, Click(form.Button1, scad))
            Assert.False(File.Exists(scad))
        End Using
    End Sub

End Class
