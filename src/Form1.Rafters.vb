Imports System
Imports System.IO
Imports Microsoft.Win32
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the whole roof as OpenSCAD text to file number 1, which must already be open for
    ''' output. Angles arrive in degrees and are turned into radians with /360*2*Pi wherever a Sin,
    ''' Cos or Tan is taken.
    ''' </summary>
    Public Sub GenRafter()

        'genrafter
        'print beams and pillars for support of the roof

        'declare internal variables used in this sub
        Dim RoofAngleComplement As Decimal
        Dim SpineSlopeLength As Decimal
        Dim NorthHypoSave As Decimal
        Dim SouthWestHypoSave As Decimal
        Dim SouthEastHypoSave As Decimal

        Dim IncrementY As Decimal
        Dim BasePointY As Decimal
        'set up the rotation of the rafter
        Dim HorizRotation As Integer
        Dim VertRotation As Decimal

        RoofAngleComplement = 90 - RoofAngle

        'print note to sd card for operator reference
        PrintLine(1, "//Rafter Run Length = " & RafterRunLength)
        PrintLine(1, "//Rafter Span =" & RafterSpan)
        PrintLine(1, "//Rafter Count = " & RafterCount)
        PrintLine(1, "//Wall Thickness = " & WallThickness)
        PrintLine(1, "//Rafter Mode =  " & RafterMode)
        PrintLine(1, "//Rafter Beam Width = " & RafterBeamWidth)
        PrintLine(1, "//Rafter Beam Height = " & RafterBeamHeight)
        PrintLine(1, "//Rafter Spine Count = " & RafterSpineCount)
        PrintLine(1, "//Rafter Tail Length = " & RafterTailLength)

        PrintLine(1, "")
        ' These lines become OpenSCAD assignments. The numbers are converted with the current
        ' culture, so the script relies on a '.' decimal separator.
        PrintLine(1, "roofangle = " & RoofAngle & ";")

        'print out angle for use in the scad file

        PrintLine(1, "roofanglecomplement=" & RoofAngleComplement & ";")

        PrintLine(1, "raftermode = " & RafterMode & ";")
        PrintLine(1, "rafterrunlength = " & RafterRunLength & ";")

        ' Slope length from the eave wall to the ridge. Example: span 100 at 30 degrees gives 50 /
        ' 0.866 = 57.74. Near 90 degrees the cosine nears zero and the length grows without bound.
        NorthHypoSave = RafterSpan / 2 / Cos(RoofAngle / 360 * 2 * Pi)
        ' Horizontal cut width of a beam of height RafterBeamHeight on the slope. Example: height
        ' 4 at 30 degrees gives 4 / 0.5 = 8. Button1_Click turns away an angle of 0.
        SouthWestHypoSave = (RafterBeamHeight) / Sin(RoofAngle / 360 * 2 * Pi)
        ' The sine of the complement equals the cosine of the angle, so this is the vertical depth
        ' of the sloped beam: 4 / 0.866 = 4.62 at 30 degrees.
        SouthEastHypoSave = (RafterBeamHeight) / Sin(RoofAngleComplement / 360 * 2 * Pi)

        'setup the parts of the roof
        'set origin at the center of the north wall
        If RafterCount > 1 Then IncrementY = (RafterRunLength - RafterBeamWidth) / (RafterCount - 1)
        ' The loop subtracts IncrementY before each use, so starting one step ahead puts the first
        ' set at Y=0. Example: run 100, width 2 and 5 rafters give a step of 24.5 and sets at 0,
        ' -24.5, -49, -73.5 and -98, so the last set ends flush with the run. A single set has no
        ' step and stays at Y=0.
        BasePointY = 0 + IncrementY

        ' Adds the horizontal reach of the tail on both sides. Example: span 100, tail 10 and 30
        ' degrees give 100 + 2 * 8.66 = 117.32.
        ExtendedRafterSpan = RafterSpan + 2 * (RafterTailLength * Cos(RoofAngle / 360 * 2 * Pi))

        ' calculate the rotation needed to get the roof into the correct position
        ' this is used in creating the scad file the rotation command is put at the top of the routine to 
        ' make sure that it is only done one time

        If RafterTailLength < 0.001 Then
            ' A tail under 0.001 counts as none and picks the other pair of rotations.
            ' HorizRotation is an Integer, so a fractional angle is rounded on assignment, with
            ' halves going to the even number (22.5 becomes 22).
            HorizRotation = RoofAngle
            VertRotation = 180
        Else
            HorizRotation = 180 - RoofAngle
            VertRotation = 0
        End If

        PrintLine(1, "hypo = " & NorthHypoSave & ";")
        ' Written once, before the loop. Its brace closes at the very end, so every rafter and
        ' spine below gets the same rotation.
        PrintLine(1, "rotate([" & VertRotation & ", " & HorizRotation & ", 0])  //start Of grand rotate")

        PrintLine(1, "{")

        Dim WestX(5) As Decimal
        Dim WestY(5) As Decimal
        Dim EastX(5) As Decimal
        Dim EastY(5) As Decimal
        Dim NorthX(5) As Decimal
        Dim NorthY(5) As Decimal
        Dim UpperX(5) As Decimal
        Dim UpperY(5) As Decimal
        Dim SupXL(5) As Decimal
        Dim SupYL(5) As Decimal
        Dim WestY3Alternate As Decimal
        Dim WestYLastVal As Decimal

        ' Each pass writes one set inside its own union, closed at the end of the pass. A
        ' RafterCount of 0 writes no sets.
        For I = 1 To RafterCount
            PrintLine(1, "")
            PrintLine(1, "")
            PrintLine(1, "")
            PrintLine(1, "")
            PrintLine(1, "")
            PrintLine(1, "")
            PrintLine(1, "//Rafter Set # " & I)
            'Setup the y origin for the rafters
            BasePointY = BasePointY - IncrementY
            Dim NorthSpineOffset As String
            Dim NorthSpineOffsetUnRounded As Decimal

            PrintLine(1, "")
            PrintLine(1, "")
            ' Ridge height above the wall tops: 28.87 for span 100 at 30 degrees. Formatting
            ' rounds it to two places.
            NorthSpineOffsetUnRounded = Tan(RoofAngle / 360 * 2 * Pi) * (RafterSpan / 2)
            NorthSpineOffset = Format(NorthSpineOffsetUnRounded, "###.##;;")
            PrintLine(1, "union()  //beginning of the grand union")
            ' Each set's polygons are drawn with Y measured down from the ridge. The flip about X
            ' points that downward and moves the extrusions, which run toward -Y from BasePointY,
            ' into Y from 0 to RafterRunLength. The lift by the ridge height then puts the apex at
            ' NorthSpineOffset and, with no tail, the eaves at height 0.
            PrintLine(1, "translate([0, 0, " & NorthSpineOffset & "])")
            PrintLine(1, "rotate([180,0,0])")
            PrintLine(1, "union()")
            PrintLine(1, "   {")

            'print the west rafter, the left front of all the rafters
            PrintLine(1, "//West Rafter")
            'print the X array for the West rafter Rafter
            WestX(1) = 0  'bottom outside - left 
            'calculate bottom outside point for this rafter
            WestX(2) = 0 - (ExtendedRafterSpan / 2)
            WestX(3) = WestX(2) + SouthEastHypoSave
            WestX(4) = 0 'bottom Inside center -middle
            WestX(5) = 0 'bottom outside center - lowest

            'create the west rafter, the left front of all the rafters
            'print the Y array for the west rafter
            'the Y array needs to be calculated, X distance is fixed at the beginning of the array so it can just be printed

            WestY(1) = 0

            ' Drop from the apex to the tail end. Example: 0.577 * 58.66 = 33.87, which exceeds
            ' the ridge height of 28.87 by the tail's vertical reach.
            WestY(2) = Tan(RoofAngle / 360 * 2 * Pi) * (ExtendedRafterSpan / 2)

            WestY(3) = WestY(2)
            ' Ridge height from the unextended span. The upright and side supports are measured
            ' from this value, not from the tail end.
            WestY3Alternate = Tan(RoofAngle / 360 * 2 * Pi) * (RafterSpan / 2)
            WestY(4) = SouthEastHypoSave
            WestY(5) = 0
            ' Depth of the sloped beam at the apex. The upright starts here so it does not overlap
            ' the rafters.
            WestYLastVal = WestY(4)
            PrintLine(1, "{")

            PrintLine(1, "   translate([0, " & Format(BasePointY, "###.##;;0") & ", 0])")
            PrintLine(1, "      rotate([90,0,0])")
            PrintLine(1, "      color([.5,.5,0])")
            PrintLine(1, "      linear_extrude(" & RafterBeamWidth & ")")
            PrintLine(1, "      polygon(points =[")


            ' The third format section prints an exact zero as 0. All values are rounded to two
            ' decimal places, so detail finer than 0.01 is lost.
            PrintLine(1, "           [" & Format(WestX(1), "###.##;;0") & ", " & Format(WestY(1), "###.##;;0") & "], ")
            PrintLine(1, "           [" & Format(WestX(2), "###.##;;0") & ", " & Format(WestY(2), "###.##;;0") & "], ")
            PrintLine(1, "           [" & Format(WestX(3), "###.##;;0") & ", " & Format(WestY(3), "###.##;;0") & "], ")
            PrintLine(1, "           [" & Format(WestX(4), "###.##;;0") & ", " & Format(WestY(4), "###.##;;0") & "], ")
            PrintLine(1, "           [" & Format(WestX(5), "###.##;;0") & ", " & Format(WestY(5), "###.##;;0") & "]")

            PrintLine(1, "           ]);")
            PrintLine(1, "}//End Of West Rafter Component")

            'print the east rafter, on the right front side
            'print the X array for the rafter
            PrintLine(1, "//East Rafter")
            EastX(1) = 0 'bottom outside left side

            EastX(2) = (ExtendedRafterSpan / 2) 'ends of rafter

            EastX(3) = EastX(2) - SouthEastHypoSave

            EastX(4) = 0  'center bottom, inside rafter
            EastX(5) = 0    'center bottom outside rafter
            EastY(1) = 0  'lowest point on the east rafter inside bottom
            EastY(2) = Tan(RoofAngle / 360 * 2 * Pi) * (ExtendedRafterSpan / 2)
            EastY(3) = EastY(2)
            EastY(4) = SouthEastHypoSave
            EastY(5) = 0
            PrintLine(1, "{")


            PrintLine(1, "   translate([0, " & BasePointY & ", 0])")
            PrintLine(1, "      rotate([90,0,0])")
            PrintLine(1, "      color([1,.5,0])")
            PrintLine(1, "      linear_extrude(" & RafterBeamWidth & ")")
            PrintLine(1, "      polygon(points =[")

            PrintLine(1, "           [" & Format(EastX(1), "###.##;;0") & ", " & Format(EastY(1), "###.##;;0") & "], ")
            PrintLine(1, "           [" & Format(EastX(2), "###.##;;0") & ", " & Format(EastY(2), "###.##;;0") & "], ")
            PrintLine(1, "           [" & Format(EastX(3), "###.##;;0") & ", " & Format(EastY(3), "###.##;;0") & "], ")
            PrintLine(1, "           [" & Format(EastX(4), "###.##;;0") & ", " & Format(EastY(4), "###.##;;0") & "], ")
            PrintLine(1, "           [" & Format(EastX(5), "###.##;;0") & ", " & Format(EastY(5), "###.##;;0") & "]")
            PrintLine(1, "           ]);")
            PrintLine(1, "}//End Of East rafter component")


            'print the north rafter, the of spanning wall

            PrintLine(1, "//North Rafter")
            'print the X[]array for the north rafter, the North Span Wall
            NorthX(1) = 0 - (RafterSpan / 2)
            NorthX(2) = 0 + (RafterSpan / 2)
            ' Inset by the beam's cut width so the level rafter's ends meet the sloped rafters,
            ' with points 3 and 4 one beam height lower. Example: span 100, height 4 and 30
            ' degrees put the top corners at ±50 and the bottom corners at ±42.
            NorthX(3) = NorthX(2) - SouthWestHypoSave
            NorthX(4) = NorthX(1) + SouthWestHypoSave
            NorthX(5) = NorthX(1)

            'print the y array for the north raftedr

            NorthY(1) = Tan(RoofAngle / 360 * 2 * Pi) * (RafterSpan / 2)
            ' NorthRafterSave is a class field, left holding the ridge height after the loop.
            NorthRafterSave = NorthY(1)
            NorthY(2) = NorthY(1)
            NorthY(3) = NorthY(2) - RafterBeamHeight
            NorthY(4) = NorthY(3)
            NorthY(5) = NorthY(1)
            'print the north rafter
            If RafterMode = 2 Or RafterMode = 3 Then
                PrintLine(1, "{")

                PrintLine(1, "   translate([0, " & BasePointY & ", 0])")
                PrintLine(1, "      rotate([90,0,0])")
                PrintLine(1, "      color([0,.5,1])")
                PrintLine(1, "      linear_extrude(" & RafterBeamWidth & ")")
                PrintLine(1, "      polygon(points =[")

                PrintLine(1, "           [" & Format(NorthX(1), "###.##;;0") & ", " & Format(NorthY(1), "###.##;;0") & "], ")
                PrintLine(1, "           [" & Format(NorthX(2), "###.##;;0") & ", " & Format(NorthY(2), "###.##;;0") & "], ")
                PrintLine(1, "           [" & Format(NorthX(3), "###.##;;0") & ", " & Format(NorthY(3), "###.##;;0") & "], ")
                PrintLine(1, "           [" & Format(NorthX(4), "###.##;;0") & ", " & Format(NorthY(4), "###.##;;0") & "], ")
                PrintLine(1, "           [" & Format(NorthX(5), "###.##;;0") & ", " & Format(NorthY(5), "###.##;;0") & "]")

                PrintLine(1, "           ]);")
                PrintLine(1, "}//End Of North Rafter Component")

            End If

            If RafterMode = 3 Then
                ' The upright is RafterBeamHeight wide, centred on X=0.
                UpperX(1) = 0 - (RafterBeamHeight / 2)
                UpperX(2) = UpperX(1)
                UpperX(3) = 0 + (RafterBeamHeight / 2)
                UpperX(4) = UpperX(3)
                UpperX(5) = UpperX(1)

                UpperY(1) = 0
                ' Upright length is the ridge height less the beam depth at the apex: 28.87 - 4.62
                ' = 24.25 with the numbers above. It goes negative when the beam depth exceeds the
                ' ridge height.
                UpperY(2) = WestY3Alternate - WestYLastVal

                UpperY(3) = UpperY(2)
                UpperY(4) = 0
                UpperY(5) = UpperY(1)

                PrintLine(1, "")
                PrintLine(1, "//Print rafter upright")
                PrintLine(1, "{")

                PrintLine(1, "   translate([0, " & BasePointY & ", " & WestYLastVal & "])")
                PrintLine(1, "      rotate([90,0,0])")
                PrintLine(1, "      color([.7,.5,1])")
                PrintLine(1, "      linear_extrude(" & RafterBeamWidth & ")")
                PrintLine(1, "      polygon(points =[")

                PrintLine(1, "           [" & Format(UpperX(1), "###.##;;0") & ", " & Format(UpperY(1), "###.##;;0") & "], ")
                PrintLine(1, "           [" & Format(UpperX(2), "###.##;;0") & ", " & Format(UpperY(2), "###.##;;0") & "], ")
                PrintLine(1, "           [" & Format(UpperX(3), "###.##;;0") & ", " & Format(UpperY(3), "###.##;;0") & "], ")
                PrintLine(1, "           [" & Format(UpperX(4), "###.##;;0") & ", " & Format(UpperY(4), "###.##;;0") & "], ")
                PrintLine(1, "           [" & Format(UpperX(5), "###.##;;0") & ", " & Format(UpperY(5), "###.##;;0") & "]")

                PrintLine(1, "           ]);")
                PrintLine(1, "}//End Of North Rafter Component")

            End If

            'calculate the amount to offset the rafter support from the end of the starter rafter of the rafter
            ' also this should be set the the slider on the netbook to eight inches


            RafterSupportOffset = SupportOffset
            Dim RafterTangent As Decimal
            RafterTangent = (RafterBeamHeight) / Tan(RoofAngle / 360 * 2 * Pi)
            PrintLine(1, "//RafterSpan = " & RafterSpan)
            PrintLine(1, "//RafterSupportOffset =" & RafterSupportOffset)
            PrintLine(1, "//RafterSupportTangent = " & RafterTangent)
            PrintLine(1, "//WestY(2) = " & WestY(2))
            PrintLine(1, "//WestY3Alternate = " & WestY3Alternate)
            PrintLine(1, "//CDec(Roofangle = " & RoofAngle)
            PrintLine(1, "//RafterBeamHeight = " & RafterBeamHeight)
            ' Inner face of the west wall. Example: span 100 and wall 6 give -44.
            SupXL(1) = 0 - (RafterSpan / 2 - WallThickness)
            SupXL(2) = SupXL(1)


            SupXL(3) = SupXL(2) + RafterSupportOffset
            SupXL(4) = SupXL(3) - RafterTangent


            ' Wall face plus the horizontal reach of the offset along the slope, plus the beam's
            ' cut width. Example: -44 + 0.866 * 8 + 8 = -29.07 for an offset of 8 at 30 degrees
            ' and height 4.
            SupXL(3) = SupXL(1) + (Cos(RoofAngle / 360 * 2 * Pi) * RafterSupportOffset) + ((RafterBeamHeight) / Sin(RoofAngle / 360 * 2 * Pi))

            ' Steps back by the cut width, to -37.07 in that example.
            SupXL(4) = SupXL(3) - ((RafterBeamHeight) / Sin(RoofAngle / 360 * 2 * Pi))

            SupXL(5) = SupXL(1)
            'end of calculating TheLeft X array

            'calculate the left Y array from The North to South Angle

            PrintLine(1, "//westY(2) = " & WestY(2))
            PrintLine(1, "//WestY3Alternate = " & WestY3Alternate)
            ' Ridge height plus the vertical reach of the offset: 28.87 + 4 = 32.87 for the same
            ' numbers. SupYL(2) then adds the beam depth, giving 37.49.
            SupYL(1) = WestY3Alternate + (Sin(RoofAngle / 360 * 2 * Pi) * RafterSupportOffset)

            PrintLine(1, "//sinfunc = " & (Sin(RoofAngle / 360 * 2 * Pi) * RafterSupportOffset))

            SupYL(2) = SupYL(1) + ((RafterBeamHeight) / Cos(RoofAngle / 360 * 2 * Pi))
            SupYL(3) = WestY3Alternate
            SupYL(4) = SupYL(3)
            SupYL(5) = SupYL(1)

            ' Supports need both the checkbox and a mode that draws the level rafter.
            If CheckBox2.Checked = True And RafterMode >= 2 Then
                PrintLine(1, "")
                PrintLine(1, "//Print left rafter support")
                PrintLine(1, "{")


                PrintLine(1, "   translate([0, " & BasePointY & ", 0])")
                PrintLine(1, "      rotate([90,0,0])")
                PrintLine(1, "      color([.5,.8,1])")
                PrintLine(1, "      linear_extrude(" & RafterBeamWidth & ")")
                PrintLine(1, "      polygon(points =[")


                PrintLine(1, "           [" & Format(SupXL(1), "###.##") & ", " & Format(SupYL(1), "###.##;;0") & "], ")
                PrintLine(1, "           [" & Format(SupXL(2), "###.##") & ", " & Format(SupYL(2), "###.##;;0") & "], ")
                PrintLine(1, "           [" & Format(SupXL(3), "###.##") & ", " & Format(SupYL(3), "###.##;;0") & "], ")
                PrintLine(1, "           [" & Format(SupXL(4), "###.##") & ", " & Format(SupYL(4), "###.##;;0") & "], ")
                PrintLine(1, "           [" & Format(SupXL(5), "###.##") & ", " & Format(SupYL(5), "###.##;;0") & "]")

                PrintLine(1, "           ]);")
                PrintLine(1, "}//end of left rafter support")

                'print right rafter one
                PrintLine(1, "")
                PrintLine(1, "//Print right rafter support")
                PrintLine(1, "{")

                PrintLine(1, "   translate([0, " & BasePointY & ", 0])")
                PrintLine(1, "      rotate([90,0,0])")
                PrintLine(1, "      color([.5,.8,.3])")
                ' The right support reuses the left outline mirrored about X=0, so the two stay
                ' symmetric.
                PrintLine(1, "      mirror([1,0,0])")
                PrintLine(1, "      linear_extrude(" & RafterBeamWidth & ")")
                PrintLine(1, "      polygon(points =[")

                PrintLine(1, "           [" & Format(SupXL(1), "###.##") & ", " & Format(SupYL(1), "###.##") & "], ")
                PrintLine(1, "           [" & Format(SupXL(2), "###.##") & ", " & Format(SupYL(2), "###.##") & "], ")
                PrintLine(1, "           [" & Format(SupXL(3), "###.##") & ", " & Format(SupYL(3), "###.##") & "], ")
                PrintLine(1, "           [" & Format(SupXL(4), "###.##") & ", " & Format(SupYL(4), "###.##") & "], ")
                PrintLine(1, "           [" & Format(SupXL(5), "###.##") & ", " & Format(SupYL(5), "###.##") & "]")

                PrintLine(1, "           ]);")
                PrintLine(1, "}//End Of Right Rafter Support")

            End If

            'end of rotate for individual rafters
            PrintLine(1, "}  // end individual rafter Union")
            'end of the next rafter
        Next

        ' print ths spine support on the west side - SouthWest

        PrintLine(1, "//SouthWest Spine")

        Dim SW(5) As Decimal
        ' Cross-section of the west ridge spine, drawn left of X=0 below the ridge. The SouthEast
        ' spine repeats it with the X signs flipped.
        SW(1) = 0
        SW(2) = 0
        SW(3) = SW(2) - RafterBeamWidth * Sin((RoofAngleComplement) / 360 * 2 * Pi)
        SW(4) = SW(1) - RafterBeamHeight * Cos((RoofAngle) / 360 * 2 * Pi)
        SW(5) = SW(1)

        Dim SWY(5) As Decimal
        SWY(1) = Tan((RoofAngle) / 360 * 2 * Pi) * (RafterSpan / 2)

        SWY(2) = SWY(1) - RafterBeamHeight / Cos((RoofAngle) / 360 * 2 * Pi)
        SWY(3) = SWY(2) + RafterBeamWidth * Cos((RoofAngleComplement) / 360 * 2 * Pi)
        SWY(4) = SWY(1) - RafterBeamHeight * Sin((RoofAngle) / 360 * 2 * Pi)
        SWY(5) = SWY(1)

        ' This runs after SWY(3) has been taken from SWY(2), so only point 2 is raised by one
        ' unit. Moving it above SWY(3) would raise point 3 as well.
        SWY(2) = SWY(2) + 1

        PrintLine(1, "{")


        ' rotate([90,0,0]) sends the extrusion toward -Y, so this spine covers Y from -0.1 to
        ' RafterRunLength - 0.1. The spines sit outside the per-set flip, so their polygon Y
        ' values are real heights and SWY(1) is at the ridge.
        PrintLine(1, "   translate([0, " & RafterRunLength - 0.1 & ", 0])")
        PrintLine(1, "      rotate([90,0,0])")
        PrintLine(1, "      color([1,.5,1])")
        PrintLine(1, "      linear_extrude(" & RafterRunLength & ")")
        PrintLine(1, "      polygon(points =[")


        PrintLine(1, "           [" & Format(SW(1), "###.##;;0") & ", " & Format(SWY(1), "###.##;;0") & "], ")
        PrintLine(1, "           [" & Format(SW(2), "###.##;;0") & ", " & Format(SWY(2), "###.##;;0") & "], ")
        PrintLine(1, "           [" & Format(SW(3), "###.##;;0") & ", " & Format(SWY(3), "###.##;;0") & "], ")
        PrintLine(1, "           [" & Format(SW(4), "###.##;;0") & ", " & Format(SWY(4), "###.##;;0") & "], ")
        PrintLine(1, "           [" & Format(SW(1), "###.##;;0") & ", " & Format(SWY(1), "###.##;;0") & "], ")

        PrintLine(1, "]);")

        PrintLine(1, "}  //End Of half Of the SouthWest Spine corner")

        'print the spine support on the east side - SouthEast
        PrintLine(1, "//SouthEast Spine")

        SW(1) = 0
        SW(2) = 0
        SW(3) = SW(2) + RafterBeamWidth * Sin((RoofAngleComplement) / 360 * 2 * Pi)
        SW(4) = SW(1) + RafterBeamHeight * Cos((RoofAngle) / 360 * 2 * Pi)

        SW(5) = SW(1)

        SWY(1) = Tan((RoofAngle) / 360 * 2 * Pi) * (RafterSpan / 2)

        SWY(2) = SWY(1) - RafterBeamHeight / Cos((RoofAngle) / 360 * 2 * Pi)
        SWY(3) = SWY(2) + RafterBeamWidth * Cos((RoofAngleComplement) / 360 * 2 * Pi)
        SWY(4) = SWY(1) - RafterBeamHeight * Sin((RoofAngle) / 360 * 2 * Pi)
        SWY(5) = SWY(1)

        ' Same order as the SouthWest spine: only point 2 is raised, because SWY(3) is already
        ' computed.
        SWY(2) = SWY(2) + 1


        PrintLine(1, "{")


        PrintLine(1, "   translate([0, " & RafterRunLength - 0.1 & ", 0])")
        PrintLine(1, "      rotate([90,0,0])")
        PrintLine(1, "      color([1,.5,1])")
        PrintLine(1, "      linear_extrude(" & RafterRunLength & ")")
        PrintLine(1, "      polygon(points =[")
        PrintLine(1, "           [" & Format(SW(1), "###.##;;0") & ", " & Format(SWY(1), "###.##;;0") & "], ")
        PrintLine(1, "           [" & Format(SW(2), "###.##;;0") & ", " & Format(SWY(2), "###.##;;0") & "], ")
        PrintLine(1, "           [" & Format(SW(3), "###.##;;0") & ", " & Format(SWY(3), "###.##;;0") & "], ")
        PrintLine(1, "           [" & Format(SW(4), "###.##;;0") & ", " & Format(SWY(4), "###.##;;0") & "], ")
        PrintLine(1, "           [" & Format(SW(1), "###.##;;0") & ", " & Format(SWY(1), "###.##;;0") & "], ")

        PrintLine(1, "]);")
        PrintLine(1, "}  //End Of half Of the SouthEast Spine corner")

        'if rafters are toward the bottom of the roof in the case the slant is upward
        ' offset the anchor point for the bottom spine

        If RafterSpineCount >= 2 Then

            'if rafters are toward the bottom of the roof in the case the slant is upward
            ' offset the anchor point for the bottom spine
            PrintLine(1, "")
            PrintLine(1, "//West Bottom Rafter Spine")
            'first beam spine 
            Dim SBPX(5) As Decimal
            ' The eave spine sits on the wall line at height 0 and rises RafterBeamHeight *
            ' sin(angle), which is 2 at 30 degrees with height 4. It is drawn for any
            ' RafterSpineCount of 2 or more, which includes the counts 3 and 4 below.
            SBPX(1) = 0 - RafterSpan / 2
            SBPX(2) = SBPX(1) + (RafterBeamHeight * Cos(RoofAngle / 360 * 2 * Pi))


            SBPX(3) = SBPX(2) + RafterBeamWidth
            SBPX(4) = SBPX(1) + RafterBeamWidth
            SBPX(5) = SBPX(1)

            'end of spine beam x out of the conditional statement

            Dim SBPY(5) As Decimal


            SBPY(1) = 0
            SBPY(2) = (RafterBeamHeight * Sin(RoofAngle / 360 * 2 * Pi))
            SBPY(3) = SBPY(2)
            SBPY(4) = 0
            SBPY(5) = SBPY(1)


            PrintLine(1, "{")


            ' Unlike the ridge spines there is no 0.1 shift, so this covers Y from 0 to
            ' RafterRunLength.
            PrintLine(1, "   translate([0, " & RafterRunLength & ", 0])")
            PrintLine(1, "      rotate([90,0,0])")
            PrintLine(1, "      color([0,.5,1])")
            PrintLine(1, "      linear_extrude(" & RafterRunLength & ")")
            PrintLine(1, "      polygon(points =[")
            PrintLine(1, "           [" & Format(SBPX(1), "###.##;;0") & ", " & Format(SBPY(1), "###.##;;0") & "], ")
            PrintLine(1, "           [" & Format(SBPX(2), "###.##;;0") & ", " & Format(SBPY(2), "###.##;;0") & "], ")
            PrintLine(1, "           [" & Format(SBPX(3), "###.##;;0") & ", " & Format(SBPY(3), "###.##;;0") & "], ")
            PrintLine(1, "           [" & Format(SBPX(4), "###.##;;0") & ", " & Format(SBPY(4), "###.##;;0") & "], ")
            PrintLine(1, "           [" & Format(SBPX(5), "###.##;;0") & ", " & Format(SBPY(5), "###.##;;0") & "]")

            PrintLine(1, "]);")
            PrintLine(1, "}//End of West Bottom Rafter Beam Spine")

            'print the bottom Spine, east beer of the spine , east side
            PrintLine(1, "")
            PrintLine(1, "//East Bottom Rafter Spine")

            ' Mirror of the west bottom spine, with every X offset subtracted.
            SBPX(1) = 0 + RafterSpan / 2
            SBPX(2) = SBPX(1) - (RafterBeamHeight * Cos(RoofAngle / 360 * 2 * Pi))
            SBPX(3) = SBPX(2) - RafterBeamWidth
            SBPX(4) = SBPX(1) - RafterBeamWidth
            SBPX(5) = SBPX(1)

            'end of spine beam x out of the conditional statement


            SBPY(1) = 0
            SBPY(2) = (RafterBeamHeight * Sin(RoofAngle / 360 * 2 * Pi))
            SBPY(3) = SBPY(2)
            SBPY(4) = 0
            SBPY(5) = SBPY(1)

            'end of the y array, out of the conditional statement for the y array

            PrintLine(1, "{")

            PrintLine(1, "   translate([0, " & RafterRunLength & ", 0])")
            PrintLine(1, "      rotate([90,0,0])")
            PrintLine(1, "      color([0,.5,1])")
            PrintLine(1, "      linear_extrude(" & RafterRunLength & ")")
            PrintLine(1, "      polygon(points =[")
            PrintLine(1, "           [" & Format(SBPX(1), "###.##;;0") & ", " & Format(SBPY(1), "###.##;;0") & "], ")
            PrintLine(1, "           [" & Format(SBPX(2), "###.##;;0") & ", " & Format(SBPY(2), "###.##;;0") & "], ")
            PrintLine(1, "           [" & Format(SBPX(3), "###.##;;0") & ", " & Format(SBPY(3), "###.##;;0") & "], ")
            PrintLine(1, "           [" & Format(SBPX(4), "###.##;;0") & ", " & Format(SBPY(4), "###.##;;0") & "], ")
            PrintLine(1, "           [" & Format(SBPX(5), "###.##;;0") & ", " & Format(SBPY(5), "###.##;;0") & "]")

            PrintLine(1, "]);")
            PrintLine(1, "}//End of East Bottom Rafter Beam Spine")

        End If     ' just looking for the end of the rafterspinecount >= 2 if block

        PrintLine(1, "")

        'print the spine beam  support in the center of the span of 2 - 4 to support the longer
        'rafter spans

        'print single spine support

        Dim SpineOffsetX As Decimal
        Dim SpineOffsetY As Decimal

        If RafterSpineCount = 3 Then
            PrintLine(1, "")
            PrintLine(1, "")
            PrintLine(1, "// add a Single spine between the upper and lower spines")

            ' Slope length less one beam height; the intermediate spines are spaced along it.
            ' Example: 57.74 - 4 = 53.74.
            SpineSlopeLength = NorthHypoSave - RafterBeamHeight

            ' Halfway along that length from the west eave: X = -50 + 26.87 * 0.866 = -26.73 at
            ' height 26.87 * 0.5 = 13.43. The east cube reuses that height, mirrored in X.
            SpineOffsetX = (0 - RafterSpan / 2) + ((SpineSlopeLength / 2) * Cos((RoofAngle) / 360 * 2 * Pi))
            SpineOffsetY = (SpineSlopeLength / 2) * Sin((RoofAngle) / 360 * 2 * Pi)

            PrintLine(1, "{")


            ' The 90 degree turn about X extends the cube from Y=RafterRunLength back to 0. The
            ' east cube starts at Y=0 and turns 270 to extend forward, so both cover the same run.
            ' roofanglecomplement is the OpenSCAD variable written near the top, so it must stay
            ' ahead of this text.
            PrintLine(1, "translate([" & SpineOffsetX & "," & RafterRunLength & "," & SpineOffsetY & "])")
            PrintLine(1, "rotate([90,roofanglecomplement,0])")
            PrintLine(1, "cube([" & RafterBeamWidth & ", " & RafterBeamHeight & ", " & RafterRunLength & "]);")
            PrintLine(1, "}")

            'calculate the x  for the next single support
            SpineOffsetX = (RafterSpan / 2) - ((SpineSlopeLength / 2) * Cos((RoofAngle) / 360 * 2 * Pi))

            PrintLine(1, "{")


            PrintLine(1, "translate([" & SpineOffsetX & ",0 ," & SpineOffsetY & "])")
            PrintLine(1, "rotate([270,180-roofanglecomplement,0])")
            PrintLine(1, "cube([" & RafterBeamWidth & ", " & RafterBeamHeight & ", " & RafterRunLength & "]);")
            PrintLine(1, "}")

        End If

        If RafterSpineCount = 4 Then
            PrintLine(1, "")
            PrintLine(1, "")
            PrintLine(1, "// add a double spine between the upper and lower spines")
            SpineSlopeLength = NorthHypoSave - RafterBeamHeight

            ' Thirds of the same length, 17.91 each. This gives X = -34.49 at height 8.96 here,
            ' and X = -18.98 at height 17.91 for the second pair.
            SpineOffsetX = (0 - RafterSpan / 2) + ((SpineSlopeLength / 3) * Cos((RoofAngle) / 360 * 2 * Pi))
            SpineOffsetY = (SpineSlopeLength / 3) * Sin((RoofAngle) / 360 * 2 * Pi)

            PrintLine(1, "{")


            PrintLine(1, "translate([" & SpineOffsetX & "," & RafterRunLength & "," & SpineOffsetY & "])")
            PrintLine(1, "rotate([90,roofanglecomplement,0])")
            PrintLine(1, "cube([" & RafterBeamWidth & ", " & RafterBeamHeight & ", " & RafterRunLength & "]);")
            PrintLine(1, "}")


            'calculate the x  for the next single support
            SpineOffsetX = (RafterSpan / 2) - ((SpineSlopeLength / 3) * Cos((RoofAngle) / 360 * 2 * Pi))

            PrintLine(1, "{")


            PrintLine(1, "translate([" & SpineOffsetX & ",0 ," & SpineOffsetY & "])")
            PrintLine(1, "rotate([270,180-roofanglecomplement,0])")
            PrintLine(1, "cube([" & RafterBeamWidth & ", " & RafterBeamHeight & ", " & RafterRunLength & "]);")
            PrintLine(1, "}")


            PrintLine(1, "")
            SpineOffsetX = (0 - RafterSpan / 2) + 2 * ((SpineSlopeLength / 3) * Cos((RoofAngle) / 360 * 2 * Pi))
            SpineOffsetY = ((SpineSlopeLength / 3) * (2 * Sin((RoofAngle) / 360 * 2 * Pi)))

            PrintLine(1, "{")


            PrintLine(1, "translate([" & SpineOffsetX & "," & RafterRunLength & "," & SpineOffsetY & "])")
            PrintLine(1, "rotate([90,roofanglecomplement,0])")
            PrintLine(1, "cube([" & RafterBeamWidth & ", " & RafterBeamHeight & ", " & RafterRunLength & "]);")
            PrintLine(1, "}")

            'print the second upper beam support
            SpineOffsetX = RafterSpan / 2 - 2 * ((SpineSlopeLength / 3) * Cos((RoofAngle) / 360 * 2 * Pi))

            PrintLine(1, "{")


            PrintLine(1, "translate([" & SpineOffsetX & ",0 ," & SpineOffsetY & "])")
            PrintLine(1, "rotate([270,180-roofanglecomplement,0])")
            PrintLine(1, "cube([" & RafterBeamWidth & ", " & RafterBeamHeight & ", " & RafterRunLength & "]);")
            PrintLine(1, "}")
        End If


        ' Closes the brace written right after the grand rotate, so every block written in between
        ' must balance.
        PrintLine(1, "}  //end of grand rotate")

        'end of genrafters
    End Sub

End Class
