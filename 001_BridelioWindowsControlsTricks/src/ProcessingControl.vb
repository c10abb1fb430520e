' Draws a random walk of coloured line segments onto an 800x600 off-screen bitmap and shows it
' scaled in the render label. Each timer tick adds one segment through PaintNextStep and
' invalidates the label, and the label's Paint handler stretches the bitmap to fit. The bitmap,
' last point and last colour persist between ticks, so the segments chain end to end.
Option Explicit On 

Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.Runtime.CompilerServices

Namespace Bridelio.Windows.ControlsTricks
    Public Class ProcessingControl

        Public Sub New()

            'This call is required by the Windows Form Designer.
            InitializeComponent()

        End Sub

        ''' <summary>
        ''' Fixed-size canvas: the walk's coordinates always stay in this 800x600 space whatever
        ''' size the label is.
        ''' </summary>
        Private WorkingImage As New Bitmap(800, 600)
        Private Rand As New Random
        Private LastPosition As New Point(400, 300)
        Private LastColor As Color = Color.FromArgb(200, Color.Gray)

        Private Sub TimerSceneUpdate_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerSceneUpdate.Tick
            UpdateScene()
        End Sub

        Private Sub LabelRenderTarget_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles LabelRenderTarget.Paint
            PaintScene(e.Graphics)
        End Sub

        Private Sub UpdateScene()
            Dim G As Graphics = Graphics.FromImage(WorkingImage)
            G.SmoothingMode = SmoothingMode.AntiAlias

            PaintNextStep(G)
            G.Dispose()

            '' Only one size of control in this sample so no reason to have a back buffer.
            LabelRenderTarget.Invalidate()
        End Sub

        ' Note, two Paints cannot occur at the same time.  It's not multithreaded-safe.
        <MethodImpl(MethodImplOptions.Synchronized)> _
        Private Sub PaintScene(ByVal G As Graphics)
            G.Clear(LabelRenderTarget.BackColor)

            G.InterpolationMode = InterpolationMode.Bilinear
            ' Stretches the 800x600 bitmap to the label's current size, so a full-screen label
            ' shows the same scene scaled up.
            G.DrawImage(WorkingImage, 0, 0, LabelRenderTarget.Width, LabelRenderTarget.Height)
        End Sub

        Public Sub StartAnimation()
            If TimerSceneUpdate.Enabled Then
                ' nothing
            Else
                TimerSceneUpdate.Start()
            End If
        End Sub


        Public Sub PaintNextStep(ByVal G As Graphics)
            Dim NR As Integer = 0
            Dim NG As Integer = 0
            Dim NB As Integer = 0
            Dim NA As Integer = 0
            Dim OK As Boolean = False

            While Not OK
                ' Rand.Next(-20, 20) yields -20 to 19, so each channel drifts by at most 20 per
                ' step. The loop retries until all four stay in 0 to 255; for example, R=10 with
                ' offset -15 gives -5 and forces a retry.
                NA = Rand.Next(-20, 20) + LastColor.A
                NR = Rand.Next(-20, 20) + LastColor.R
                NG = Rand.Next(-20, 20) + LastColor.G
                NB = Rand.Next(-20, 20) + LastColor.B
                OK = (0 <= NR) And (NR < 256) And (0 <= NG) And (NG < 256) And (0 <= NB) And (NB < 256) And (0 <= NA) And (NA < 256)
            End While

            ' Alpha is fixed at 200 here, and the drifted NA only gates the loop above.
            LastColor = Color.FromArgb(200, NR, NG, NB)

            Dim Theta As Double = 0

            Dim Newx As Integer = 0
            Dim Newy As Integer = 0
            Dim Radius As Integer = 0
            Dim OKR As Boolean = False

            While Not OKR
                Radius = Rand.Next(3, 50)

                Theta = Rand.Next(0, 360) * Math.PI / 180

                ' With radius 3 to 49 and a whole-degree angle, radius 10 at 90 degrees moves
                ' (400,300) to (400,310). Points on or beyond the canvas edge are redrawn.
                Newx = Math.Round(Math.Cos(Theta) * Radius) + LastPosition.X
                Newy = Math.Round(Math.Sin(Theta) * Radius) + LastPosition.Y

                If (0 < Newx) And (Newx < WorkingImage.Width) And (0 < Newy) And (Newy < WorkingImage.Height) Then
                    OKR = True
                End If
            End While

            Dim NewPoint As New Point(Newx, Newy)

            Const PenSize As Single = 3.0F

            Using P As New Pen(LastColor, PenSize)
                G.DrawLine(P, LastPosition, NewPoint)
                LastPosition = NewPoint
            End Using
        End Sub

    End Class
End Namespace
