' Builds solid-model script text for wall and roof panels, writing every line with PrintLine to
' file number 1, which must already be open when a Gen method runs; only GenSemicircle closes it.
' Each panel is a script block turned -90 degrees about z, holding a difference whose first child
' is a union of the substrate and its surface features; cutting solids follow, and the braces must
' balance across the helper calls. GenBoardBatten and GenCorrugated take their opening from
' PrintPanelStart and their end cut from PrintTopBevel, while GenSemicircle writes its own and
' asks PrintAFishTail, PrintADiamond or PrintATab for each shingle according to RoofStyle. All
' sizes come from form fields, and RoofAngle sets the slope of the end cut.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are disposed only on explicit disposal, and the Finally makes the base form
        ' run its own Dispose even if that step throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' Writes a board-and-batten panel: a block of script assignments echoing the form fields, then
    ''' the substrate, one batten cube per section across the width, and the end bevel.
    ''' </summary>
    Sub GenBoardBatten()
        PrintLine(1, "substratethickness = " & SubstrateThickness & ";")
        PrintLine(1, "clapboardheight = " & ClapBoardHeight & ";")
        PrintLine(1, "thisangle = " & ClapBoardAngle & ";")
        PrintLine(1, "clapboardwidth = sin(thisangle) * clapboardheight;")
        PrintLine(1, "houselength = " & HouseLength & ";")
        PrintLine(1, "housewidth = " & HouseWidth & ";")
        PrintLine(1, "wallheight = " & WallHeight & ";")
        ' Chr(34) wraps the roof type in double quotes so the script reads it as a string.
        PrintLine(1, "rooftype = " & Chr(34) & RoofType & Chr(34) & ";")
        PrintLine(1, "battenpercent = " & BattenPerCent & "; ")
        PrintLine(1, "boardwidth = " & Boardwidth & "; ")
        PrintLine(1, "seamheight = " & SeamHeight & "; ")
        PrintLine(1, "roofangle = " & RoofAngle & ";")
        PrintLine(1, "shinglegutter = " & ShingleGutter & "; ")

        ' These right-hand sides are script expressions, evaluated when the script runs; only the
        ' literal field values above are substituted by this code.
        PrintLine(1, "maxrow = (wallheight / clapboardheight) + 1;")

        PrintLine(1, "bevelsize = clapboardwidth + substratethickness + 0.001;")
        PrintLine(1, "wallthickness = substratethickness + clapboardwidth;")

        Dim SectionsPerRoof As Decimal
        Dim LeftOverWidth As Decimal
        Dim NumberOfSections As Integer

        SectionsPerRoof = HouseWidth / SectionWidth
        NumberOfSections = Int(SectionsPerRoof)
        LeftOverWidth = ((SectionsPerRoof - NumberOfSections) * SectionWidth) / 2.0

        Dim BattenWidth As Decimal
        BattenWidth = (BattenPerCent * SectionWidth) / 100.0

        PrintLine(1, "numberofboards = housewidth / sectionwidth;")
        PrintLine(1, " ")
        PrintLine(1, " ")
        PrintLine(1, " ")

        PrintPanelStart()
        PrintLine(1, " ")
        PrintLine(1, " ")
        PrintLine(1, " ")
        PrintLine(1, "//calculate battens")

        'calculate number of battens

        SectionsPerRoof = HouseWidth / SectionWidth
        NumberOfSections = Int(SectionsPerRoof)
        ' The part-section left over is split between the two edges, and half a batten is taken
        ' off so each batten is centred on a section boundary. With HouseWidth 100, SectionWidth
        ' 40 and BattenPerCent 10: 2.5 gives 2 sections, LeftOverWidth 10, BattenWidth 4, so the
        ' first batten starts at 8.
        LeftOverWidth = ((SectionsPerRoof - NumberOfSections) * SectionWidth) / 2.0 - BattenWidth / 2.0
        BattenWidth = (BattenPerCent * SectionWidth) / 100.0

        ' The loop tests each batten's left edge before writing it, so with the example above the
        ' battens start at 8, 48 and 88 and the next, at 128, is not written. Each batten rises
        ' from z = 0 to the substrate top plus SeamHeight.
        While LeftOverWidth < HouseWidth
            PrintLine(1, "   translate([" & LeftOverWidth & ", " & 0 & ", 0])")
            PrintLine(1, "      cube([" & BattenWidth & ", " & HouseLength & ", " & SubstrateThickness + SeamHeight & "]);")

            LeftOverWidth = LeftOverWidth + SectionWidth
        End While

        PrintLine(1, "")


        PrintLine(1, "")
        PrintLine(1, "//top bevel")

        ThisCosine = Math.Cos(RoofAngle / 360.0 * 2 * Pi) * (SubstrateThickness + SeamHeight)


        ' This brace closes the union opened by PrintPanelStart, so the bevel written next is
        ' subtracted from the panel; the brace after it closes the difference.
        PrintLine(1, "}")

        PrintTopBevel()
        PrintLine(1, "}")

    End Sub

    ''' <summary>
    ''' Opens the panel of GenBoardBatten, GenFlatWall and GenCorrugated: turned -90 degrees, a
    ''' difference whose first part is a union holding the substrate cube. The caller adds to the
    ''' union, closes it, writes what is cut away and closes the difference.
    ''' </summary>
    Sub PrintPanelStart()
        PrintLine(1, "rotate([0,0,-90])")
        PrintLine(1, "difference ()")
        PrintLine(1, "{")
        PrintLine(1, "union()")
        PrintLine(1, "{")
        PrintLine(1, "cube ([" & HouseWidth & ", " & HouseLength & "," & SubstrateThickness & "]);")
    End Sub

    ''' <summary>
    ''' When CheckBox3 is checked, writes the wedge that the caller's difference cuts from the
    ''' panel's y = HouseLength edge, sloped at RoofAngle.
    ''' </summary>
    Sub PrintTopBevel()
        If CheckBox3.Checked = True Then
            ThisBevel = RoofAngle
            PrintLine(1, "//ThisBevel = " & ThisBevel)

            ' Degrees become radians through / 360 * 2 * Pi. RoofAngle 45 with SubstrateThickness
            ' 2 gives TanLen = tan(45°) * 2 = 2, how far the cut reaches in at the bottom face.
            TanLen = Math.Tan(ThisBevel / 360 * 2 * Pi) * SubstrateThickness
            PrintLine(1, "//TanLen = " & TanLen)

            ' Rotating [0, 90, 0] turns the extrusion axis into x, so the wedge spans the panel
            ' width plus 0.1. It also turns the polygon's x into height: at the top face the cut
            ' sits at y = HouseLength + 0.2, and at the bottom face, just under z = 0, it reaches
            ' TanLen further in.
            PrintLine(1, "rotate([0, 90, 0])")
            PrintLine(1, "translate([" & 0 - SubstrateThickness & ", " & HouseLength + 0.2 & ", " & 0 & "])")

            PrintLine(1, "   color(" & Chr(34) & "green" & Chr(34) & ")")
            PrintLine(1, "   linear_extrude(" & HouseWidth + 0.1 & ")")

            PrintLine(1, "   polygon(points =[ [0, 0], [" & SubstrateThickness + 0.01 & ", 0], [" & SubstrateThickness + 0.01 & ", " & 0 - TanLen & "], [0, 0] ]);")

        End If
    End Sub

    ''' <summary>
    ''' Writes the substrate panel with round-topped corrugations along its length, one every
    ''' ShingleWidth (Section Width) across its width: each a cylinder centred on the panel's top
    ''' face. Cubes right of and below the panel trim them to its edges, as GenSemicircle trims
    ''' its shingles, and the top bevel is that of GenBoardBatten.
    ''' </summary>
    Sub GenCorrugated()
        Dim HorizontalPosition As Decimal

        PrintPanelStart()

        ' The first corrugation starts at x = 0; the last one may overhang x = HouseWidth.
        HorizontalPosition = 0
        While HorizontalPosition < HouseWidth
            ' After rotate([-90, 0, 0]) the cylinder's axis runs along y from 0 to HouseLength.
            ' Centres sit half a ShingleWidth right of each step, so neighbouring corrugations
            ' touch: ShingleWidth 10 gives centres at 5, 15, 25 and so on.
            PrintLine(1, "translate([" & HorizontalPosition + ShingleWidth / 2 & ", 0, " & SubstrateThickness & "])")
            PrintLine(1, "   rotate([-90, 0, 0]) cylinder(h = " & HouseLength & ", r = " & ShingleWidth / 2 & ");")
            HorizontalPosition = HorizontalPosition + ShingleWidth
        End While
        PrintLine(1, "}   //end of union")

        ' The first cube removes whatever lies right of x = HouseWidth. The second spans z from
        ' -ShingleWidth to 0 and removes cylinder parts below the substrate whenever the radius,
        ' ShingleWidth / 2, exceeds SubstrateThickness.
        PrintLine(1, "translate([" & HouseWidth & ", 0, 0])")
        PrintLine(1, "{cube([" & 2 * ShingleWidth & "," & HouseLength & ", " & SubstrateThickness + ShingleWidth & "]);}")
        PrintLine(1, "translate([0, 0, " & 0 - ShingleWidth & "])")
        PrintLine(1, "{cube([" & HouseWidth + 2 * ShingleWidth & "," & HouseLength & ", " & ShingleWidth & "]);}")
        PrintTopBevel()
        PrintLine(1, "}  //end of difference")
    End Sub
    Sub GenTab()
    End Sub

    Sub GenTile()
    End Sub

    ''' <summary>
    ''' Writes a shingled panel and then closes file 1. Rows are VerticalOffset apart along the
    ''' length and each row is staggered by HorizontalOffset; each shingle is tilted by ShinglePitch
    ''' and shaped by RoofStyle. A RoofStyle matching none of the three tested values leaves each
    ''' shingle's braces empty.
    ''' </summary>
    Sub GenSemicircle()
        PrintLine(1, "panelwidth = " & HouseWidth & ";")
        PrintLine(1, "panellength = " & HouseLength & ";")
        PrintLine(1, "substratethickness = " & SubstrateThickness & ";")
        PrintLine(1, "shinglegutter = " & ShingleGutter & "; ")

        PrintLine(1, "//")


        Dim HorizontalPosition As Decimal
        Dim ThisWidth As Decimal
        Dim VerticalPosition As Decimal
        Dim StartHorizontalPosition As Decimal
        Dim ShingleCount As Integer

        ' Int drops the fraction, so ThisWidth is never negative: 100 / 40 = 2.5 gives 2 and
        ' ThisWidth 10, and 105 / 30 = 3.5 gives 3 and ThisWidth 7.5.
        ShingleCount = Int(HouseWidth / ShingleWidth)
        ThisWidth = (HouseWidth - (ShingleCount * ShingleWidth)) / 2

        ' The start is one full step left of the first shingle because the inner loop steps before
        ' printing, so the first shingle lands at -ThisWidth. With the 100 / 40 example and no
        ' gutter the start is -50 and shingles go at -10, 30, 70 and 110. The last shingle of a
        ' row always starts at or past HouseWidth and lies in the right-hand trimming cube.
        HorizontalPosition = 0 - ThisWidth - ShingleWidth - ShingleGutter

        StartHorizontalPosition = HorizontalPosition

        ' The outer loop also steps before printing, so the first row sits at y = ShingleHeight;
        ' shingle outlines hang down to local y = -ShingleHeight, putting that row's lower tips at
        ' y = 0 before the pitch tilt.
        VerticalPosition = 0 - VerticalOffset + ShingleHeight




        PrintLine(1, "rotate([0,0,-90])")
        PrintLine(1, "difference()")
        PrintLine(1, "{")

        PrintLine(1, "")
        PrintLine(1, "union()")
        PrintLine(1, "{")

        ' The test uses the previous row's y, with 0.01 of tolerance, so the final row can sit up
        ' to VerticalOffset past HouseLength.
        While VerticalPosition <= (HouseLength + 0.01)

            VerticalPosition = VerticalPosition + VerticalOffset

            While HorizontalPosition < HouseWidth

                HorizontalPosition = HorizontalPosition + ShingleWidth + ShingleGutter

                ' RowYOffset keeps the last row's y; the bevel below is placed from it rather than
                ' from HouseLength.
                RowYOffset = VerticalPosition

                PrintLine(1, "translate([" & HorizontalPosition & "," & VerticalPosition & ", 0  ])")
                ' The tilt is about the shingle's top edge, local y = 0. For a positive
                ' ShinglePitch p, the lower tip rises by ShingleHeight * sin(p) and moves in by
                ' the matching amount along y.
                PrintLine(1, "rotate([" & 0 - ShinglePitch & ", 0 , 0])")
                PrintLine(1, "{")


                If RoofStyle = "SemiCircle" Then
                    PrintAFishTail()
                End If

                If RoofStyle = "Diamond" Then
                    PrintADiamond()
                End If

                If RoofStyle = "Tab" Then
                    Call PrintATab()
                End If

                PrintLine(1, "}")
                PrintLine(1, "")

            End While

            ' Each row starts HorizontalOffset right of the last one, but if that start's shingle
            ' would end right of x = 0 it moves back one ShingleWidth. With start -50,
            ' ShingleWidth 40 and HorizontalOffset 20, the starts alternate -50, -70, -50, so the
            ' rows' first shingles sit at -10, -30, -10.
            HorizontalPosition = StartHorizontalPosition + HorizontalOffset

            If HorizontalPosition + ShingleWidth > 0 Then
                HorizontalPosition = HorizontalPosition - ShingleWidth
            End If


            StartHorizontalPosition = HorizontalPosition

        End While

        PrintLine(1, "}   //end of union")

        ' These cubes trim shingles that overhang left of x = 0 and right of x = HouseWidth, each
        ' 2 ShingleWidth wide and ShingleHeight tall from z = 0.
        PrintLine(1, "translate([" & (0 - 2) * ShingleWidth & ", 0, 0.00])")
        PrintLine(1, "{cube([" & 2 * ShingleWidth & "," & HouseLength + ShingleWidth & ", " & ShingleHeight & "]);}")
        PrintLine(1, "")

        PrintLine(1, "translate([" & HouseWidth & ", 0, 0.00])")
        PrintLine(1, "{cube([" & 2 * ShingleWidth & "," & HouseLength + ShingleWidth & ", " & ShingleHeight & "]);}")

        ' This is the same wedge as PrintTopBevel, but placed 0.2 past the last row's y instead of
        ' past HouseLength.
        If CheckBox3.Checked = True Then
            PrintLine(1, "")
            PrintLine(1, "//start of top bevel")
            PrintLine(1, "")


            ThisBevel = RoofAngle
            PrintLine(1, "//ThisBevel = " & ThisBevel)
            TanLen = Math.Tan(ThisBevel / 360 * 2 * Pi) * SubstrateThickness
            PrintLine(1, "//TanLen = " & TanLen)

            PrintLine(1, "rotate([0, 90, 0])")
            PrintLine(1, "translate([" & 0 - SubstrateThickness & ", " & RowYOffset + 0.2 & ", " & 0 & "])")
            PrintLine(1, "   color(" & Chr(34) & "green" & Chr(34) & ")")
            PrintLine(1, "   linear_extrude(" & HouseWidth + 0.1 & ")")
            PrintLine(1, "   polygon(points =[ [0, 0], [" & SubstrateThickness + 0.01 & ", 0], [" & SubstrateThickness + 0.01 & ", " & 0 - TanLen & "], [0, 0] ]);")

        End If
        PrintLine(1, "}  //end of difference")

        ' Output ends here, so nothing can be written to file 1 after this call unless it is
        ' opened again.
        FileClose(1)

    End Sub

    ''' <summary>
    ''' Emits one shingle outline starting from its top edge at y = 0. Straight sides run down to
    ''' HalfAtZero, and points 4 to 14 are ShingleWidth / 2 offsets scaled by the cos15 to sin75
    ''' fields about the centre (HalfWidth, HalfAtZero), mirrored about x = HalfWidth. Point 9 is
    ''' the lowest, at y = -ShingleHeight: ShingleWidth 10 and ShingleHeight 20 give HalfAtZero -15
    ''' and a bottom point of (5, -20).
    ''' </summary>
    Sub PrintAFishTail()

        ' Only indices 1 to 16 are used; point 16 repeats point 1 to close the outline.
        Dim ShingleX(16) As Decimal
        Dim ShingleY(16) As Decimal
        Dim HalfWidth As Decimal
        Dim HalfAtZero As Decimal


        HalfWidth = ShingleWidth / 2
        HalfAtZero = 0 - (ShingleHeight - ShingleWidth / 2)

        ShingleX(1) = 0
        ShingleY(1) = 0

        ShingleX(2) = ShingleWidth
        ShingleY(2) = 0


        ShingleX(3) = ShingleWidth
        ShingleY(3) = HalfAtZero

        ShingleX(4) = HalfWidth + cos15 * (ShingleWidth / 2)
        ShingleY(4) = HalfAtZero - (sin15 * (ShingleWidth / 2))

        ShingleX(5) = HalfWidth + cos30 * (ShingleWidth / 2)
        ShingleY(5) = HalfAtZero - (sin30 * (ShingleWidth / 2))

        ShingleX(6) = HalfWidth + cos45 * (ShingleWidth / 2)
        ShingleY(6) = HalfAtZero - (sin45 * (ShingleWidth / 2))

        ShingleX(7) = HalfWidth + cos60 * (ShingleWidth / 2)
        ShingleY(7) = HalfAtZero - (sin60 * (ShingleWidth / 2))

        ShingleX(8) = HalfWidth + cos75 * (ShingleWidth / 2)
        ShingleY(8) = HalfAtZero - (sin75 * (ShingleWidth / 2))

        ShingleX(9) = HalfWidth
        ShingleY(9) = HalfAtZero - (ShingleWidth / 2)


        ShingleX(10) = HalfWidth - (cos75 * (ShingleWidth / 2))
        ShingleY(10) = HalfAtZero - (sin75 * (ShingleWidth / 2))

        ShingleX(11) = HalfWidth - (cos60 * (ShingleWidth / 2))
        ShingleY(11) = HalfAtZero - (sin60 * (ShingleWidth / 2))

        ShingleX(12) = HalfWidth - (cos45 * (ShingleWidth / 2))
        ShingleY(12) = HalfAtZero - (sin45 * (ShingleWidth / 2))

        ShingleX(13) = HalfWidth - (cos30 * (ShingleWidth / 2))
        ShingleY(13) = HalfAtZero - (sin30 * (ShingleWidth / 2))

        ShingleX(14) = HalfWidth - (cos15 * (ShingleWidth / 2))
        ShingleY(14) = HalfAtZero - (sin15 * (ShingleWidth / 2))


        ShingleX(15) = 0
        ShingleY(15) = 0 - ShingleHeight + ShingleWidth / 2

        ShingleX(16) = 0
        ShingleY(16) = 0


        PrintLine(1, "{")
        ' Thickness is extruded along local z before the caller's translate and pitch rotation
        ' apply.
        PrintLine(1, "   linear_extrude(" & ShingleThickness & ")")
        PrintLine(1, "      polygon(points =[")

        PrintLine(1, "[" & ShingleX(1) & ", " & ShingleY(1) & "], ")
        PrintLine(1, "[ " & ShingleX(2) & ", " & ShingleY(2) & "], ")
        PrintLine(1, "[ " & ShingleX(3) & ", " & ShingleY(3) & "], ")
        PrintLine(1, "[ " & ShingleX(4) & ", " & ShingleY(4) & "], ")
        PrintLine(1, "[ " & ShingleX(5) & ", " & ShingleY(5) & "], ")
        PrintLine(1, "[ " & ShingleX(6) & ", " & ShingleY(6) & "], ")
        PrintLine(1, "[ " & ShingleX(7) & ", " & ShingleY(7) & "], ")
        PrintLine(1, "[ " & ShingleX(8) & ", " & ShingleY(8) & "], ")
        PrintLine(1, "[ " & ShingleX(9) & ", " & ShingleY(9) & "], ")
        PrintLine(1, "[ " & ShingleX(10) & ", " & ShingleY(10) & "], ")
        PrintLine(1, "[ " & ShingleX(11) & ", " & ShingleY(11) & "], ")
        PrintLine(1, "[ " & ShingleX(12) & ", " & ShingleY(12) & "], ")
        PrintLine(1, "[ " & ShingleX(13) & ", " & ShingleY(13) & "], ")
        PrintLine(1, "[ " & ShingleX(14) & ", " & ShingleY(14) & "], ")
        PrintLine(1, "[ " & ShingleX(15) & ", " & ShingleY(15) & "], ")
        PrintLine(1, "[ " & ShingleX(16) & ", " & ShingleY(16) & "] ")
        PrintLine(1, "]);")


        PrintLine(1, "}")


    End Sub

    ''' <summary>
    ''' Emits one square-ended shingle: the rectangle from (0, 0) to (ShingleWidth, -ShingleHeight),
    ''' closed on its first point.
    ''' </summary>
    Sub PrintATab()
        PrintLine(1, "{")
        PrintLine(1, "   linear_extrude(" & ShingleThickness & ")")
        PrintLine(1, "      polygon(points =[")

        PrintLine(1, "[0, 0], ")
        PrintLine(1, "[ " & ShingleWidth & ", 0], ")
        PrintLine(1, "[ " & ShingleWidth & ", " & 0 - ShingleHeight & "], ")
        PrintLine(1, "[ 0, " & 0 - ShingleHeight & "], ")
        PrintLine(1, "[ 0, 0] ")
        PrintLine(1, "]);")

        PrintLine(1, "}")
    End Sub

    ''' <summary>
    ''' Emits a pointed shingle with the same top and sides as PrintAFishTail, but straight edges
    ''' run from each side's end at HalfAtZero to (HalfWidth, -ShingleHeight). Both drops equal
    ''' ShingleWidth / 2, so the edges lie at 45 degrees: width 10 and height 20 give (10, -15), (5,
    ''' -20), (0, -15).
    ''' </summary>
    Sub PrintADiamond()

        Dim ShingleX1(6) As Decimal
        Dim ShingleY1(6) As Decimal
        Dim HalfWidth As Decimal
        Dim HalfAtZero As Decimal


        HalfWidth = ShingleWidth / 2
        HalfAtZero = 0 - (ShingleHeight - ShingleWidth / 2)

        ShingleX1(1) = 0
        ShingleY1(1) = 0

        ShingleX1(2) = ShingleWidth
        ShingleY1(2) = 0

        ShingleX1(3) = ShingleWidth
        ShingleY1(3) = HalfAtZero

        ShingleX1(4) = HalfWidth
        ShingleY1(4) = HalfAtZero - (ShingleWidth / 2)

        ShingleX1(5) = 0
        ShingleY1(5) = 0 - ShingleHeight + ShingleWidth / 2

        ShingleX1(6) = 0
        ShingleY1(6) = 0


        PrintLine(1, "{")
        PrintLine(1, "   linear_extrude(" & ShingleThickness & ")")
        PrintLine(1, "      polygon(points =[")

        PrintLine(1, "[" & ShingleX1(1) & ", " & ShingleY1(1) & "], ")
        PrintLine(1, "[ " & ShingleX1(2) & ", " & ShingleY1(2) & "], ")
        PrintLine(1, "[ " & ShingleX1(3) & ", " & ShingleY1(3) & "], ")
        PrintLine(1, "[ " & ShingleX1(4) & ", " & ShingleY1(4) & "], ")
        PrintLine(1, "[ " & ShingleX1(5) & ", " & ShingleY1(5) & "], ")
        PrintLine(1, "[ " & ShingleX1(6) & ", " & ShingleY1(6) & "] ")
        PrintLine(1, "]);")


        PrintLine(1, "}")


    End Sub


End Class
