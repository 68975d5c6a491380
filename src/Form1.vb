' Holds the working state for a house-modelling form as class-level fields: Decimal sizes for
' walls, roof, shingles, bricks, logs, rafters and pillars, which default to zero until set, with
' strings defaulting to Nothing. Fixed four-place sine, cosine and tangent values at 15-degree
' steps are kept as Decimal fields, not Double. The constructor runs the designer's
' InitializeComponent setup, and the event handlers shown have empty bodies.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Dim HouseWidth As Decimal
    Dim HouseLength As Decimal
    Dim WallHeight As Decimal
    Dim SubstrateThickness As Decimal
    Dim RoofStyle As String         'Cottage, Freeform
    Dim Version As String = "Version 0.17  01FEB25"
    Dim OFID As String
    ''' <summary>
    ''' Carriage return followed by line feed, the Windows line break, the same value as vbCrLf.
    ''' </summary>
    Dim crlf As String = Chr(13) + Chr(10)

    ''' <summary>
    ''' With a comma list, Dim gives both names the trailing As Decimal type.
    ''' </summary>
    Dim LeftEndBevel, RightEndBevel As Decimal
    Dim ShingleWidth As Decimal
    Dim ShingleHeight As Decimal
    Dim RowYOffset As Decimal
    Dim MaxShingleLength As Decimal
    Dim ThisBevel As Decimal
    Dim TanLen As Decimal
    Dim HorizontalOffset As Decimal
    Dim ExtendedRafterSpan As Decimal
    Dim PillarCount As Integer
    Dim PillarHeight As Decimal
    Dim PillarWidth As Decimal

    Dim BoardsPerRun As Integer
    ''' <summary>
    ''' These loop counters live at class level, so their values carry over between calls instead of
    ''' resetting in each method.
    ''' </summary>
    Dim I, J, K, L As Integer
    Dim CurrentY As Decimal
    Dim SupportOffset As Decimal
    Dim VerticalOffset As Decimal
    Dim RafterSupportOffset As Decimal
    Dim ShinglePitch As Decimal
    Dim ShingleThickness As Decimal
    Dim SeamHeight As Decimal
    Dim SectionWidth As Decimal
    Dim ThisCosine As Decimal
    Dim ThisSin As Decimal
    Dim RoofPitch As String
    Dim BrickWidth As Decimal
    Dim BrickHeight As Decimal
    Dim BrickThickness As Decimal
    Dim MortarWidth As Decimal

    Dim LogDiameter As Decimal
    Dim LogOffset As Decimal
    Dim LogOverlap As Decimal
    ''' <summary>
    ''' New Decimal(9) allocates indexes 0 through 9, giving ten slots in each array, so CircleX and
    ''' CircleY can pair up as ten points.
    ''' </summary>
    Dim CircleX() As Decimal = New Decimal(9) {}
    Dim CircleY() As Decimal = New Decimal(9) {}
    Dim Theta As Decimal


    Dim RafterRunLength As Decimal
    Dim RafterSpan As Decimal
    Dim RafterBeamWidth As Decimal
    Dim RafterBeamHeight As Decimal
    Dim WallThickness As Decimal
    Dim RafterTailLength As Decimal
    Dim RafterCount As Integer 'for vertical
    Dim RafterMode As Integer   'Vertical
    Dim RafterSpineCount As Integer
    Dim NorthRafterSave As Integer

    Dim ClapBoardHeight As Decimal
    Dim ClapBoardAngle As Decimal
    Dim ThisAngle As Decimal
    Dim ShingleDepth As Decimal
    Dim RoofAngle As Decimal = 30
    Dim RoofType As String = "Peaked"   '"Skillion"
    Dim ShingleGutter As Decimal
    Dim Boardwidth As Decimal
    Dim BattenPerCent As Decimal
    Dim BattenHeight As Decimal

    ''' <summary>
    ''' Pi is cut to six decimal places, so results built from it are off by about 6.5e-7 per unit.
    ''' </summary>
    Dim Pi As Decimal = 3.141592D
    Private sin00 As Decimal = 0
    ''' <summary>
    ''' Sines run from 0 to 90 degrees in 15-degree steps, rounded to four places; each sinN equals
    ''' cos(90-N), so sin15 and cos75 are both 0.2588.
    ''' </summary>
    Private sin15 As Decimal = 0.2588D
    Private sin30 As Decimal = 0.5D
    Private sin45 As Decimal = 0.7071D
    Private sin60 As Decimal = 0.866D
    Private sin75 As Decimal = 0.9659D
    Private sin90 As Decimal = 1


    Private cos00 As Decimal = 1
    Private cos15 As Decimal = 0.9659D
    Private cos30 As Decimal = 0.866D
    Private cos45 As Decimal = 0.7071D
    Private cos60 As Decimal = 0.5D
    Private cos75 As Decimal = 0.2588D
    Private cos90 As Decimal = 0

    ''' <summary>
    ''' Tangents stop at 75 degrees because tan 90 is undefined; tan75 matches sin75/cos75, which is
    ''' 0.9659/0.2588 ≈ 3.732.
    ''' </summary>
    Private tan00 As Decimal = 0
    Private tan15 As Decimal = 0.2679D
    Private tan30 As Decimal = 0.5774D
    Private tan45 As Decimal = 1D
    Private tan60 As Decimal = 1.7321D
    Private tan75 As Decimal = 3.7321D

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' MyBase.New runs first so that the base Form is constructed before InitializeComponent is
    ''' called.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#End Region

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
