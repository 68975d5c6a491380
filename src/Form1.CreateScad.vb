' Reads the form's inputs into shared form-level fields, picks a roof style and roof type, then
' writes an OpenSCAD script to a chosen .SCAD file. Button1_Click opens the file as file number 1
' and writes a commented header of settings. It then calls the generator for the chosen style, and
' every generator writes to that same file number. The generators therefore run only between the
' FileOpen and FileClose in that handler, and they read their sizes from the fields the handler
' has just filled. GenPillar writes a row of pillar cubes, a purlin across their tops and,
' optionally, 45° braces between neighbouring pillars.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every input is checked on its own, and a failure does not stop the checks that follow. One
    ''' click can show several message boxes, and focus ends on the last field that failed. Fields
    ''' that parse are still stored even when others fail.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim HasError As Boolean = False
        If IsNumeric(TextBox1.Text) Then
            ' IsNumeric accepts what CDec can convert under the current culture, so each
            ' conversion behind an IsNumeric test does not fail.
            ShingleWidth = CDec(TextBox1.Text)
        Else
            MsgBox("Section Width Is Not numeric")
            HasError = True
            TextBox1.Focus()
        End If
        If IsNumeric(TextBox2.Text) Then
            ShingleHeight = CDec(TextBox2.Text)
        Else
            MsgBox("Section Height Is Not numeric")
            HasError = True
            TextBox2.Focus()
        End If
        If IsNumeric(TextBox3.Text) Then
            SeamHeight = CDec(TextBox3.Text)
        Else
            MsgBox("Seam Height Is Not numeric")
            HasError = True
            TextBox3.Focus()
        End If
        If IsNumeric(TextBox4.Text) Then
            SectionWidth = CDec(TextBox4.Text)
        Else
            MsgBox("Section Width Is Not numeric")
            HasError = True
            TextBox4.Focus()
        End If
        If IsNumeric(TextBox5.Text) Then
            HouseWidth = CDec(TextBox5.Text)
        Else
            MsgBox("House Width Is Not numeric")
            HasError = True
            TextBox5.Focus()
        End If
        If IsNumeric(TextBox6.Text) Then
            HouseLength = CDec(TextBox6.Text)
        Else
            MsgBox("House Length Is Not numeric")
            HasError = True
            TextBox6.Focus()
        End If
        If IsNumeric(TextBox7.Text) Then
            HorizontalOffset = CDec(TextBox7.Text)
        Else
            MsgBox("Horizontal Offset Is Not numeric")
            HasError = True
            TextBox7.Focus()
        End If
        If IsNumeric(TextBox11.Text) Then
            ShinglePitch = CDec(TextBox11.Text)
        Else
            MsgBox("Shingle Pitch Is Not numeric")
            HasError = True
            TextBox11.Focus()
        End If
        If IsNumeric(TextBox12.Text) Then
            ShingleGutter = CDec(TextBox12.Text)
        Else
            MsgBox("Shingle gutter Is Not numeric")
            HasError = True
            TextBox12.Focus()
        End If
        If IsNumeric(TextBox13.Text) Then
            RafterRunLength = CDec(TextBox13.Text)
        Else
            MsgBox("Rafter Run Length Is Not numeric")
            HasError = True
            TextBox13.Focus()
        End If
        If IsNumeric(TextBox16.Text) Then
            RafterSpan = CDec(TextBox16.Text)
        Else
            MsgBox("Rafter Span Is Not numeric")
            HasError = True
            TextBox16.Focus()
        End If
        If IsNumeric(TextBox17.Text) Then
            ' Counts go through Decimal and then CInt, which rounds half to even: "3.6" gives 4
            ' and "2.5" gives 2.
            RafterCount = CInt(CDec(TextBox17.Text))
        Else
            MsgBox("Rafter Count Is Not numeric")
            HasError = True
            TextBox17.Focus()
        End If
        If IsNumeric(TextBox18.Text) Then
            RafterBeamWidth = CDec(TextBox18.Text)
        Else
            MsgBox("Rafter Beam Width Is Not numeric")
            HasError = True
            TextBox18.Focus()
        End If
        If IsNumeric(TextBox19.Text) Then
            RafterBeamHeight = CDec(TextBox19.Text)
        Else
            MsgBox("Rafter Beam Height Is Not numeric")
            HasError = True
            TextBox19.Focus()
        End If
        If IsNumeric(TextBox20.Text) Then
            PillarWidth = CDec(TextBox20.Text)
        Else
            MsgBox("Pillar Width Is Not numeric")
            HasError = True
            TextBox20.Focus()
        End If

        ' The mode number is the first character of ComboBox2's text; text beginning with "2"
        ' gives mode 2.
        RafterMode = CInt(Mid(ComboBox2.Text, 1, 1))
        If IsNumeric(TextBox21.Text) Then
            RafterSpineCount = CInt(CDec(TextBox21.Text))
        Else
            MsgBox("Rafter Spine Count Is Not numeric")
            HasError = True
            TextBox21.Focus()
        End If
        ' This runs even when TextBox21 was not numeric. RafterSpineCount then still holds its
        ' earlier value, so this check can add a second message.
        If RafterSpineCount < 2 Or RafterSpineCount > 4 Then
            MsgBox("Rafter Spine Count must be between 2 And 4")
            HasError = True
            TextBox21.Focus()
        End If
        If IsNumeric(TextBox22.Text) Then
            WallThickness = CDec(TextBox22.Text)
        Else
            MsgBox("Wall Thickness Is Not numeric")
            HasError = True
            TextBox22.Focus()
        End If
        If IsNumeric(TextBox23.Text) Then
            PillarCount = CInt(CDec(TextBox23.Text))
        Else
            MsgBox("Pillar Count Is Not numeric")
            HasError = True
            TextBox23.Focus()
        End If
        If IsNumeric(TextBox24.Text) Then
            PillarHeight = CDec(TextBox24.Text)
        Else
            MsgBox("Pillar Height Is Not numeric")
            HasError = True
            TextBox24.Focus()
        End If
        If IsNumeric(TextBox25.Text) Then
            SupportOffset = CDec(TextBox25.Text)
        Else
            MsgBox("Support Offset Is Not numeric")
            HasError = True
            TextBox25.Focus()
        End If
        If IsNumeric(TextBox8.Text) Then
            ShingleThickness = CDec(TextBox8.Text)
        Else
            MsgBox("Shingle Thickness Is Not numeric")
            HasError = True
            TextBox8.Focus()
        End If
        If IsNumeric(TextBox9.Text) Then
            SubstrateThickness = CDec(TextBox9.Text)
        Else
            MsgBox("Substrate Thickness Is Not numeric")
            HasError = True
            TextBox9.Focus()
        End If
        If IsNumeric(TextBox10.Text) Then
            VerticalOffset = CDec(TextBox10.Text)
        Else
            MsgBox("Vertical Offset Is Not numeric")
            HasError = True
            TextBox10.Focus()
        End If
        If IsNumeric(TextBox14.Text) Then
            RafterTailLength = CDec(TextBox14.Text)
        Else
            MsgBox("Raftr Tail Length Is Not numeric")
            HasError = True
            TextBox14.Focus()
        End If
        If IsNumeric(TextBox15.Text) Then
            BattenPerCent = CDec(TextBox15.Text)
        Else
            MsgBox("Batten % Is Not numeric")
            HasError = True
            TextBox15.Focus()
        End If


        ' When no button is checked, RoofStyle keeps whatever value it held before this click.
        If RadioButton1.Checked = True Then RoofStyle = "Flat Roof"
        If RadioButton2.Checked = True Then RoofStyle = "Board/Batten"
        If RadioButton3.Checked = True Then RoofStyle = "Corrugted"
        If RadioButton4.Checked = True Then RoofStyle = "Rafter"
        If RadioButton5.Checked = True Then RoofStyle = "SemiCircle"
        If RadioButton6.Checked = True Then RoofStyle = "Diamond"
        If RadioButton11.Checked = True Then RoofStyle = "Tab"
        If RadioButton7.Checked = True Then RoofStyle = "Pillar"
        ' Nothing is written until every message has been shown, so a bad input never leaves a
        ' half-written file.
        If HasError = True Then Return


        ' The angle is read from characters 10 to 14 of ComboBox1's text. If none of the three
        ' prefixes match, RoofType and RoofAngle keep their earlier values.
        If Mid(ComboBox1.Text, 1, 6) = "Peaked" Then
            RoofType = "Peaked"
            RoofAngle = CDec(Mid(ComboBox1.Text, 10, 5))
        End If
        If Mid(ComboBox1.Text, 1, 6) = "Sloped" Then
            RoofType = "Sloped"
            RoofAngle = CDec(Mid(ComboBox1.Text, 10, 5))
        End If
        If Mid(ComboBox1.Text, 1, 7) = "No Roof" Then
            RoofType = "No Roof"
            RoofAngle = 0
        End If
        ' The rafter slopes divide by the sine of the angle, so rafters need a pitch.
        If RoofStyle = "Rafter" And RoofAngle = 0 Then
            MsgBox("Rafters need a Roof Pitch")
            Return
        End If

        MaxShingleLength = HouseLength
        Notes.Text = ""
        SaveFileDialog1.OverwritePrompt = True
        ' Setting the name to the filter pattern makes the dialog open showing only .SCAD files,
        ' with no suggested name.
        SaveFileDialog1.FileName = "*.SCAD"
        SaveFileDialog1.DefaultExt = "SCAD"
        SaveFileDialog1.AddExtension = True  'Sets whether Or Not the dialog 'SaveFileDialog1' adds extensions automatically based on the selected file type.
        SaveFileDialog1.Filter = "SCAD|*.SCAD"
        If (SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) _
         Then
            OFID = SaveFileDialog1.FileName
            ' Output mode replaces any existing file, and OverwritePrompt asks before that
            ' happens. Every PrintLine here and in the generators targets file number 1.
            FileOpen(1, OFID, OpenMode.Output)
            ' Header lines start with // so that OpenSCAD reads them as comments, not geometry.
            PrintLine(1, "//Processing Roofing " & Today & " " & TimeOfDay)
            PrintLine(1, "//")
            PrintLine(1, "//Roof Style = " & RoofStyle)
            PrintLine(1, "//Roof Type = " & RoofType)
            PrintLine(1, "//Panel Width = " & HouseWidth)
            PrintLine(1, "//Panel Length = " & HouseLength)
            PrintLine(1, "//Substrate Thickness = " & SubstrateThickness)
            PrintLine(1, "//Wall Height = " & WallHeight)
            PrintLine(1, "//Roof Pitch = " & ComboBox1.Text)
            PrintLine(1, "//Roof Angle = " & RoofAngle)
            PrintLine(1, "//Shingle Pitch = " & ShinglePitch)
            PrintLine(1, "//Shingle Gutter = " & ShingleGutter)
            PrintLine(1, "//Vertical Offset = " & VerticalOffset)
            PrintLine(1, "//Bevel top Edge = " & CheckBox3.Checked)
            If RoofStyle = "Flat Roof" Then
            End If
            If RoofStyle = "Board/Batten" Then
                PrintLine(1, "//Board Width = " & Boardwidth)
                PrintLine(1, "//Batten % = " & BattenPerCent)
                PrintLine(1, "//BattenHeight = " & BattenHeight)
                ' This line is an OpenSCAD variable assignment, not a comment, so the script that
                ' follows can refer to sectionwidth.
                PrintLine(1, "sectionwidth = " & SectionWidth & ";")
            End If
            PrintLine(1, "")
            If RoofStyle = "Board/Batten" Then

                I = 0
                ' The angle is turned from degrees to radians (angle / 360 · 2π) before taking the
                ' tangent. For 45°, tan is 1, so ShingleDepth equals ClapBoardHeight.
                ThisAngle = CDec(Math.Tan(CDbl(ClapBoardAngle) / 360 * 2 * CDbl(Pi)))
                ShingleDepth = ClapBoardHeight * ThisAngle
                PrintLine(1, "")
                PrintLine(1, "//***************************************************************")
                PrintLine(1, "")
                GenBoardBatten()
            End If
            If RoofStyle = "Flat Roof" Then
                GenFlatWall()
            End If
            If RoofStyle = "Corrugted" Then
                GenCorrugated()
            End If
            ' These three styles share one generator. The quoted roofstyle variable is written
            ' into the script so the generated OpenSCAD code can tell them apart.
            If RoofStyle = "SemiCircle" Or RoofStyle = "Diamond" Or RoofStyle = "Tab" Then
                PrintLine(1, "//Section Width = " & ShingleWidth)
                PrintLine(1, "//Section Height = " & ShingleHeight)
                PrintLine(1, "shinglewidth = " & ShingleWidth & ";")
                PrintLine(1, "shingleheight = " & ShingleHeight & ";")
                PrintLine(1, "shinglepitch = " & ShinglePitch & ";")
                PrintLine(1, "shinglethickness = " & ShingleThickness & ";")
                PrintLine(1, "verticaloffset = " & VerticalOffset & ";")
                ' Chr(34) wraps the style in double quotes, making it an OpenSCAD string literal.
                PrintLine(1, "roofstyle = " & Chr(34) & RoofStyle & Chr(34) & ";")
                GenSemicircle()
            End If
            If RoofStyle = "Rafter" Then
                GenRafter()
            End If
            If RoofStyle = "Pillar" Then
                GenPillar()
            End If
            FileClose(1)
            Notes.Text = "Process Complete"
        End If
    End Sub

    ''' <summary>
    ''' Writes the panel of GenBoardBatten without its battens: the substrate cube, turned the
    ''' same way, with the same top bevel when CheckBox3 is checked.
    ''' </summary>
    Sub GenFlatWall()
        PrintPanelStart()
        PrintLine(1, "}")
        PrintTopBevel()
        PrintLine(1, "}")
    End Sub


    ''' <summary>
    ''' Spaces PillarCount square pillars along RafterRunLength so that the first starts at 0 and
    ''' the last ends at RafterRunLength. For example, a run of 100 with width 4 and 3 pillars gives
    ''' a gap of (100 − 12) / 2 = 44. The pillars then sit at 0, 48 and 96, and the last one ends at
    ''' 100.
    ''' </summary>
    Sub GenPillar()
        Dim CurrentPosition As Decimal
        Dim PillarGap As Decimal
        Dim SupportLength As Decimal

        CurrentPosition = 0
        PrintLine(1, "//Pillar Width = " & PillarWidth)
        PrintLine(1, "//Support Offset =" & SupportOffset)
        PrintLine(1, "//Pillar Height = " & PillarHeight)
        ' This is SupportOffset·√2, the diagonal of a square with side SupportOffset. A brace of
        ' this length at 45° climbs SupportOffset while covering SupportOffset sideways; an offset
        ' of 10 gives about 14.14.
        SupportLength = CDec(Math.Sqrt(2 * (SupportOffset * SupportOffset)))
        PrintLine(1, "//supportlength =" & SupportLength)
        If PillarCount > 1 Then
            ' With one pillar the gap is 0 and the single pillar sits at 0. With zero or fewer
            ' pillars, the loops below write nothing.
            PillarGap = (RafterRunLength - PillarWidth * PillarCount) / (PillarCount - 1)
        Else
            PillarGap = 0
        End If
        For I = 1 To PillarCount
            PrintLine(1, "{")
            PrintLine(1, "translate([" & CurrentPosition & ",0,0])")
            PrintLine(1, "cube([" & PillarWidth & "," & PillarWidth & ", " & PillarHeight & "]);")
            CurrentPosition = CurrentPosition + PillarGap + PillarWidth
            PrintLine(1, "}")
        Next
        PrintLine(1, "")
        PrintLine(1, "//Draw the purlin")
        PrintLine(1, "{")
        ' The purlin is a square bar with the pillar's cross-section, lowered by PillarWidth so
        ' its top is level with the pillar tops.
        PrintLine(1, "translate([0,0," & (PillarHeight - PillarWidth) & "])")
        PrintLine(1, "cube([" & RafterRunLength & "," & PillarWidth & ", " & PillarWidth & "]);")
        PrintLine(1, "}")

        ' Braces are written only when CheckBox1 is checked. The position is reset so the braces
        ' track the pillars again from the first one.
        If CheckBox1.Checked = True Then
            'draw supports
            CurrentPosition = 0
            For I = 1 To PillarCount
                ' The first pillar gets no left brace and the last gets no right brace, so braces
                ' appear only where a neighbouring pillar exists on that side.
                If I > 1 Then
                    'Draw left support
                    PrintLine(1, "{" & "  " & "//left support #" & I)
                    ' Each brace starts SupportOffset below the pillar top, so at 45° its far end
                    ' reaches PillarHeight. Mirroring the cube in x before the −45° rotation makes
                    ' it lean the opposite way from the right brace.
                    PrintLine(1, "translate([" & CurrentPosition + PillarWidth & ", 0, " & PillarHeight - SupportOffset & "])")
                    PrintLine(1, "rotate([0,-45,0])")
                    PrintLine(1, "mirror([1,0,0])")
                    PrintLine(1, "color([0,1,0])")
                    PrintLine(1, "cube([" & PillarWidth & ", " & PillarWidth & ", " & SupportLength & "]);")
                    PrintLine(1, "}")
                End If
                If I < PillarCount Then
                    'Draw right support
                    PrintLine(1, "{" & "  " & "//right support #" & I)
                    ' The right brace starts at the pillar's left x and, after the 45° rotation,
                    ' leans towards positive x, into the gap before the next pillar.
                    PrintLine(1, "translate([" & CurrentPosition & ", 0, " & PillarHeight - SupportOffset & "])")
                    PrintLine(1, "rotate([0,45,0])")
                    PrintLine(1, "color([0,1,1])")
                    PrintLine(1, "cube([" & PillarWidth & ", " & PillarWidth & ", " & SupportLength & "]);")
                    PrintLine(1, "}")

                End If

                ' This uses the same step as the pillar loop, so each pass's braces stay aligned
                ' with the pillar of the same index.
                CurrentPosition = CurrentPosition + PillarGap + PillarWidth
            Next
        End If

    End Sub

End Class
