Namespace DordaVia

    ''' <summary>
    ''' A TableLayoutPanel that paints double-buffered, so its cells don't flicker when they are resized.
    ''' </summary>
    Public Class TableLayoutPanel_DoubleBuffered
        Inherits TableLayoutPanel

        Public Sub New()
            DoubleBuffered = True
        End Sub

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            Me.New()
            container.Add(Me)
        End Sub

    End Class

    ''' <summary>
    ''' An AdvTree that paints double-buffered.
    ''' </summary>
    Public Class AdvTree_DoubleBuffered
        Inherits DevComponents.AdvTree.AdvTree

        Public Sub New()
            DoubleBuffered = True
        End Sub

        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            Me.New()
            container.Add(Me)
        End Sub

    End Class

End Namespace

Namespace Global.CircleProgresswait

    ''' <summary>
    ''' A round busy indicator: while isRunning, a ring of dots turns by one dot every ChangeIntervallms.
    ''' When stopped it shows the full ring (StoppShowFull) or nothing (StoppShowEmty).
    ''' </summary>
    Public Class GB_Runder_Progresswait
        Inherits PictureBox

        Private Const Punkte As Integer = 12
        Private WithEvents Takt As New Timer With {.Interval = 100}

        Public Property HintergrundFarbe As Color = Color.Transparent
        Public Property PictureIndex As Integer
        Public Property StoppShowEmty As Boolean
        Public Property StoppShowFull As Boolean

        Public Property ChangeIntervallms As Integer
            Get
                Return Takt.Interval
            End Get
            Set(ByVal value As Integer)
                Takt.Interval = Math.Max(1, value)
            End Set
        End Property

        Public Property isRunning As Boolean
            Get
                Return Takt.Enabled
            End Get
            Set(ByVal value As Boolean)
                Takt.Enabled = value
                Invalidate()
            End Set
        End Property

        Private Sub Takt_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Takt.Tick
            PictureIndex = (PictureIndex + 1) Mod Punkte
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal pe As PaintEventArgs)
            MyBase.OnPaint(pe)
            If Not isRunning And (StoppShowEmty Or Not StoppShowFull) Then Return
            If HintergrundFarbe <> Color.Transparent Then pe.Graphics.Clear(HintergrundFarbe)
            pe.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            Dim r As Single = Math.Min(Width, Height) / 2.0F - 3
            For i As Integer = 0 To Punkte - 1
                Dim winkel As Double = 2 * Math.PI * i / Punkte
                Dim hell As Integer = If(isRunning, CInt(40 + 215 * (((i - PictureIndex + Punkte) Mod Punkte) / (Punkte - 1))), 255)
                Using pinsel As New SolidBrush(Color.FromArgb(hell, ForeColor))
                    pe.Graphics.FillEllipse(pinsel, CSng(Width / 2 + r * Math.Cos(winkel) - 2), CSng(Height / 2 + r * Math.Sin(winkel) - 2), 4, 4)
                End Using
            Next
        End Sub

    End Class

End Namespace
