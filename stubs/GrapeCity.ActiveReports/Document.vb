' Stand-in for GrapeCity ActiveReports (section reports): the document a report run produces,
' GrapeCity.ActiveReports.Document.SectionDocument and GrapeCity.ActiveReports.Document.Section
' (Page, PagesCollection, the text alignment and wrap enums, page margins and orientation).
' A page here is a plain list of drawn items (text, lines, rectangles, images) placed in inches
' from the top-left corner of the paper; the program's own viewer paints and prints them.
' Written from the callers in this code only.
Imports GrapeCity.ActiveReports.SectionReportModel

Namespace GrapeCity.ActiveReports.Document

    ''' <summary>The pages of one report run.</summary>
    Public Class SectionDocument
        Public ReadOnly Property Pages As New Section.PagesCollection
    End Class

End Namespace

Namespace GrapeCity.ActiveReports.Document.Section

    Public Enum TextAlignment
        Left
        Center
        Right
    End Enum

    Public Enum VerticalTextAlignment
        Top
        Middle
        Bottom
    End Enum

    Public Enum WrapMode
        WordWrap
        NoWrap
    End Enum

    Public Enum PageOrientation
        [Default]
        Portrait
        Landscape
    End Enum

    ''' <summary>Page margins in inches.</summary>
    Public Class Margins
        Public Property Left As Single = 1
        Public Property Right As Single = 1
        Public Property Top As Single = 1
        Public Property Bottom As Single = 1
    End Class

    Public Class PagesCollection
        Inherits System.Collections.ObjectModel.Collection(Of Page)
    End Class

    ''' <summary>
    ''' One page: its paper size in inches and the items drawn on it. It also measures text the
    ''' way the report lays it out (Font, WrapMode, Width).
    ''' </summary>
    Public Class Page
        Public Property Width As Single
        Public Property Height As Single
        Public Property Font As Font = New Font("MS UI Gothic", 9.0!)
        Public Property WrapMode As WrapMode = WrapMode.WordWrap
        Public ReadOnly Property Items As New List(Of PageItem)

        ''' <summary>Size of the text in inches, wrapped at Width when WrapMode is WordWrap.</summary>
        Public Function MeasureText(ByVal text As String) As SizeF
            Dim w As Single = If(WrapMode = WrapMode.WordWrap, Width, 0)
            Return TextMeasure.Measure(text, Font, w, WrapMode)
        End Function

        ''' <summary>Size of the text in inches, wrapped at the given width.</summary>
        Public Function MeasureParagraphHeight(ByVal text As String, ByVal width As Single) As SizeF
            Return TextMeasure.Measure(text, Font, width, WrapMode)
        End Function
    End Class

    ''' <summary>One drawn item of a page; positions in inches.</summary>
    Public MustInherit Class PageItem
        Friend MustOverride Sub Offset(ByVal dx As Single, ByVal dy As Single)
    End Class

    Public Class PageText
        Inherits PageItem
        Public Property Text As String
        Public Property Bounds As RectangleF
        Public Property Font As Font
        Public Property ForeColor As Color
        Public Property Alignment As TextAlignment
        Public Property VerticalAlignment As VerticalTextAlignment
        Public Property WrapMode As WrapMode
        Friend Overrides Sub Offset(ByVal dx As Single, ByVal dy As Single)
            Bounds = New RectangleF(Bounds.X + dx, Bounds.Y + dy, Bounds.Width, Bounds.Height)
        End Sub
    End Class

    Public Class PageLine
        Inherits PageItem
        Public Property X1 As Single
        Public Property Y1 As Single
        Public Property X2 As Single
        Public Property Y2 As Single
        Public Property Color As Color = Color.Black
        Public Property Weight As Single = 1
        Public Property Style As LineStyle
        Friend Overrides Sub Offset(ByVal dx As Single, ByVal dy As Single)
            X1 += dx : X2 += dx : Y1 += dy : Y2 += dy
        End Sub
    End Class

    ''' <summary>A filled and/or outlined rectangle (or ellipse); an empty colour is not drawn.</summary>
    Public Class PageRect
        Inherits PageItem
        Public Property Bounds As RectangleF
        Public Property FillColor As Color = Color.Empty
        Public Property LineColor As Color = Color.Empty
        Public Property Weight As Single = 1
        Public Property Style As LineStyle
        Public Property Shape As ShapeType
        Friend Overrides Sub Offset(ByVal dx As Single, ByVal dy As Single)
            Bounds = New RectangleF(Bounds.X + dx, Bounds.Y + dy, Bounds.Width, Bounds.Height)
        End Sub
    End Class

    ''' <summary>An image drawn into Bounds, cut to ClipBounds.</summary>
    Public Class PageImage
        Inherits PageItem
        Public Property Image As Image
        Public Property Bounds As RectangleF
        Public Property ClipBounds As RectangleF
        Friend Overrides Sub Offset(ByVal dx As Single, ByVal dy As Single)
            Bounds = New RectangleF(Bounds.X + dx, Bounds.Y + dy, Bounds.Width, Bounds.Height)
            ClipBounds = New RectangleF(ClipBounds.X + dx, ClipBounds.Y + dy, ClipBounds.Width, ClipBounds.Height)
        End Sub
    End Class

    ''' <summary>Text measuring in inches (measured in pixels of a bitmap and converted).</summary>
    Friend Module TextMeasure
        Private ReadOnly _Bitmap As New Bitmap(1, 1)
        Private ReadOnly _Graphics As Graphics = Graphics.FromImage(_Bitmap)

        ''' <summary>width 0 measures without a width limit.</summary>
        Friend Function Measure(ByVal text As String, ByVal f As Font, ByVal width As Single, ByVal wrap As WrapMode) As SizeF
            If String.IsNullOrEmpty(text) Then Return New SizeF(0, 0)
            Using sf As New StringFormat(StringFormat.GenericTypographic)
                If wrap = WrapMode.NoWrap Then sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.NoWrap
                SyncLock _Graphics
                    Dim dpiX As Single = _Graphics.DpiX
                    Dim dpiY As Single = _Graphics.DpiY
                    Dim sz As SizeF
                    If width > 0 AndAlso wrap = WrapMode.WordWrap Then
                        sz = _Graphics.MeasureString(text, f, New SizeF(width * dpiX, 100000), sf)
                    Else
                        sz = _Graphics.MeasureString(text, f, New PointF(0, 0), sf)
                    End If
                    Return New SizeF(sz.Width / dpiX, sz.Height / dpiY)
                End SyncLock
            End Using
        End Function
    End Module

End Namespace
