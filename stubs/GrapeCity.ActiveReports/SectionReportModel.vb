' Stand-in for the report engine's sections and controls, which can't be had here: boxes placed in
' inches that draw their text, picture, borders or sub-report in one plain font.
Imports System.ComponentModel

Namespace GrapeCity.ActiveReports.SectionReportModel
    Public MustInherit Class Section
        Public ReadOnly Property Controls As New List(Of ARControl)
        Public Property Height As Single
        Public Property Name As String
        Public Event Format As EventHandler

        Friend Sub OnFormat()
            RaiseEvent Format(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class ReportHeader
        Inherits Section
    End Class

    Public Class PageHeader
        Inherits Section
    End Class

    Public Class Detail
        Inherits Section
    End Class

    Public Class PageFooter
        Inherits Section
    End Class

    Public Class ReportFooter
        Inherits Section
    End Class

    ''' <summary>
    ''' Only top and bottom borders exist and draw in this stub, as one thin black line, whereas
    ''' ActiveReports borders also have left and right sides and colors.
    ''' </summary>
    Public Class Border
        Public Property TopStyle As BorderLineStyle
        Public Property BottomStyle As BorderLineStyle
    End Class

    Public MustInherit Class ARControl
        Implements ISupportInitialize

        Private Shared ReadOnly Line As New Pen(Color.Black, 0)
        ''' <summary>
        ''' Every control draws in this one 7-point sans-serif font, unlike ActiveReports, where
        ''' each control has its own font and style.
        ''' </summary>
        Private Shared ReadOnly Font As New Font(FontFamily.GenericSansSerif, 7)
        Private Shared ReadOnly Layout As New StringFormat With {.LineAlignment = StringAlignment.Center, .Trimming = StringTrimming.EllipsisCharacter}

        Public Property Name As String
        Public Property Left As Single
        Public Property Top As Single
        Public Property Width As Single
        Public Property Height As Single
        Public ReadOnly Property Border As New Border()

        ''' <summary>The control's box in pixels of the section's image.</summary>
        Protected ReadOnly Property Box As RectangleF
            Get
                Return New RectangleF(Left * SectionReport.Dpi, Top * SectionReport.Dpi, Width * SectionReport.Dpi, Height * SectionReport.Dpi)
            End Get
        End Property

        Friend Overridable Sub Draw(g As Graphics)
            If Border.TopStyle = BorderLineStyle.Solid Then g.DrawLine(Line, Box.Left, Box.Top, Box.Right, Box.Top)
            If Border.BottomStyle = BorderLineStyle.Solid Then g.DrawLine(Line, Box.Left, Box.Bottom, Box.Right, Box.Bottom)
        End Sub

        Protected Sub DrawText(g As Graphics, text As String)
            g.DrawString(text, Font, Brushes.Black, Box, Layout)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class Label
        Inherits ARControl
        Public Property Text As String

        Friend Overrides Sub Draw(g As Graphics)
            MyBase.Draw(g)
            DrawText(g, Text)
        End Sub
    End Class

    Public Class TextBox
        Inherits ARControl
        Public Property DataField As String
        Public Property Value As Object
        Public Property Text As String

        Friend Overrides Sub Draw(g As Graphics)
            MyBase.Draw(g)
            DrawText(g, Text)
        End Sub
    End Class

    Public Class Picture
        Inherits ARControl
        Public Property Image As Image

        Friend Overrides Sub Draw(g As Graphics)
            MyBase.Draw(g)
            If Image IsNot Nothing Then g.DrawImage(Image, Box)
        End Sub
    End Class

    ''' <summary>Runs its report when its section prints and draws it in place, at full height.</summary>
    Public Class SubReport
        Inherits ARControl
        Public Property Report As SectionReport
        Friend Body As Bitmap

        Friend Overrides Sub Draw(g As Graphics)
            MyBase.Draw(g)
            g.DrawImage(Body, Box.Left, Box.Top, Body.Width, Body.Height)
        End Sub
    End Class
End Namespace
