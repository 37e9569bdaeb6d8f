' Stand-in for PowerPoint's object model (Microsoft.Office.Interop.PowerPoint): it opens and saves
' presentations in a plain text format and draws slide pictures itself. While Visible, an
' Application shows a plain window of its own with the open presentations as read-only text in
' that format; it runs no slide show.
'
' A presentation file (.ppt or .pptx) is UTF-8 text. Slides are separated by a line holding only
' "---". Every other non-empty line is one shape on that slide: "[shape N]" is an autoshape of
' type N with no text, and any other line is a text shape holding that line. An empty file is one
' empty slide. The file keeps no places, sizes or colours: shapes read from it are stacked down
' the slide, one per line.
'
' Places and sizes are in points on a 720 x 540 slide.

Imports System.Collections
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports Microsoft.Office.Core

Namespace Microsoft.Office.Interop.PowerPoint

    Public Enum PpWindowState
        ppWindowNormal = 1
        ppWindowMinimized = 2
        ppWindowMaximized = 3
    End Enum

    Public Enum PpSaveAsFileType
        ppSaveAsDefault = 11
    End Enum

    Public Class Application
        Private _visible As MsoTriState = MsoTriState.msoFalse
        Private _windowState As PpWindowState = PpWindowState.ppWindowNormal
        Private _window As Form

        Public ReadOnly Property Presentations As New Presentations(Me)
        Public ReadOnly Property SlideShowWindows As New SlideShowWindows()

        ' The presentation opened last of those still open.
        Public ReadOnly Property ActivePresentation As Presentation
            Get
                If Presentations.Items.Count = 0 Then Throw New InvalidOperationException("No presentation is open.")
                Return Presentations.Items(Presentations.Items.Count - 1)
            End Get
        End Property

        Public Property Visible As MsoTriState
            Get
                Return _visible
            End Get
            Set(value As MsoTriState)
                _visible = value
                UpdateWindow()
            End Set
        End Property

        Public Property WindowState As PpWindowState
            Get
                Return _windowState
            End Get
            Set(value As PpWindowState)
                _windowState = value
                UpdateWindow()
            End Set
        End Property

        Public Sub Quit()
            Presentations.Items.Clear()
            UpdateWindow()
        End Sub

        ' The window is open while Visible and a presentation is open, and is closed otherwise. It
        ' is brought up to date now and whenever the program is idle, after the program's changes.
        Friend Sub UpdateWindow()
            If _visible = MsoTriState.msoFalse OrElse Presentations.Items.Count = 0 Then
                If _window IsNot Nothing Then _window.Close()
                Return
            End If
            If _window Is Nothing Then
                _window = New Form With {.Width = 800, .Height = 600}
                _window.Controls.Add(New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Fill})
                AddHandler Global.System.Windows.Forms.Application.Idle, AddressOf ShowPresentations
                AddHandler _window.FormClosed, Sub()
                                                   RemoveHandler Global.System.Windows.Forms.Application.Idle, AddressOf ShowPresentations
                                                   _window = Nothing
                                               End Sub
            End If
            ' PowerPoint numbers the states one past the form's.
            _window.WindowState = CType(_windowState - 1, FormWindowState)
            ShowPresentations(Nothing, EventArgs.Empty)
            _window.Show()
        End Sub

        ' Titled with the active presentation's name; the text is what SaveAs writes, one
        ' presentation after another with an empty line between.
        Private Sub ShowPresentations(sender As Object, e As EventArgs)
            If Presentations.Items.Count = 0 Then Return
            Dim lines As New List(Of String)
            For Each shown As Presentation In Presentations.Items
                If lines.Count > 0 Then lines.Add("")
                lines.AddRange(SlideFile.LinesOf(shown.Slides))
            Next
            Dim text As String = String.Join(vbCrLf, lines)
            _window.Text = ActivePresentation.Name
            If _window.Controls(0).Text <> text Then _window.Controls(0).Text = text
        End Sub
    End Class

    Public Class Presentations
        Friend ReadOnly Items As New List(Of Presentation)
        Friend ReadOnly Owner As Application

        Friend Sub New(owner As Application)
            Me.Owner = owner
        End Sub

        ' ReadOnly, Untitled and WithWindow change nothing here.
        Public Function Open(FileName As String, Optional [ReadOnly] As MsoTriState = MsoTriState.msoFalse,
                             Optional Untitled As MsoTriState = MsoTriState.msoFalse,
                             Optional WithWindow As MsoTriState = MsoTriState.msoTrue) As Presentation
            Dim opened As New Presentation(Me, FileName)
            Items.Add(opened)
            Owner.UpdateWindow()
            Return opened
        End Function
    End Class

    Public Class Presentation
        Private ReadOnly _owner As Presentations
        Private _name As String

        Friend Sub New(owner As Presentations, fileName As String)
            _owner = owner
            Slides.InsertFromFile(fileName, 0)
            _name = SlideFile.NameOfFile(fileName)
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return _name
            End Get
        End Property

        Public Property Saved As MsoTriState = MsoTriState.msoTrue
        Public ReadOnly Property Slides As New Slides()
        Public ReadOnly Property SlideShowSettings As New SlideShowSettings()

        ' Every format is written as the text format.
        Public Sub SaveAs(FileName As String, Optional FileFormat As PpSaveAsFileType = PpSaveAsFileType.ppSaveAsDefault,
                          Optional EmbedTrueTypeFonts As MsoTriState = MsoTriState.msoTriStateMixed)
            SlideFile.Write(FileName, Slides)
            _name = SlideFile.NameOfFile(FileName)
            Saved = MsoTriState.msoTrue
        End Sub

        Public Sub Close()
            _owner.Items.Remove(Me)
            _owner.Owner.UpdateWindow()
        End Sub
    End Class

    Public Class Slides
        Implements IEnumerable

        Friend ReadOnly Items As New List(Of Slide)

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Integer) As Slide
            Get
                If Index < 1 OrElse Index > Items.Count Then Throw New ArgumentOutOfRangeException(NameOf(Index), "There is no slide " & Index & ".")
                Return Items(Index - 1)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function

        ' Puts slides SlideStart to SlideEnd of the file after slide Index (0 puts them first).
        ' A SlideEnd of -1 means the file's last slide.
        Public Function InsertFromFile(FileName As String, Index As Integer, Optional SlideStart As Integer = 1,
                                       Optional SlideEnd As Integer = -1) As Integer
            Dim source As List(Of Slide) = SlideFile.Read(FileName)
            If SlideEnd = -1 Then SlideEnd = source.Count
            If Index < 0 OrElse Index > Items.Count Then Throw New ArgumentOutOfRangeException(NameOf(Index), "There is no slide " & Index & ".")
            If SlideStart < 1 OrElse SlideEnd > source.Count OrElse SlideStart > SlideEnd Then
                Throw New ArgumentOutOfRangeException(NameOf(SlideStart), "Slides " & SlideStart & " to " & SlideEnd & " are not in " & FileName & ".")
            End If
            Dim inserted As List(Of Slide) = source.GetRange(SlideStart - 1, SlideEnd - SlideStart + 1)
            For Each slide As Slide In inserted
                slide.Owner = Me
            Next
            Items.InsertRange(Index, inserted)
            Return inserted.Count
        End Function
    End Class

    Public Class Slide
        Friend Owner As Slides

        Public ReadOnly Property Shapes As New Shapes()

        Public Sub Delete()
            Owner.Items.Remove(Me)
        End Sub

        ' Draws the slide on a white picture of ScaleWidth x ScaleHeight pixels (960 x 720 when
        ' not given): text in black at its place and size, autoshapes as boxes in their colours.
        ' The file keeps the name the program gives it (Key1.jpg).
        Public Sub Export(FileName As String, FilterName As String, Optional ScaleWidth As Integer = 0,
                          Optional ScaleHeight As Integer = 0)
            If Not String.Equals(FilterName, "jpg", StringComparison.OrdinalIgnoreCase) Then Throw New NotSupportedException("Only jpg pictures are made here.")
            Dim width As Integer = If(ScaleWidth > 0, ScaleWidth, 960)
            Dim height As Integer = If(ScaleHeight > 0, ScaleHeight, 720)
            Using picture As New Bitmap(width, height), canvas As Graphics = Graphics.FromImage(picture)
                canvas.Clear(Color.White)
                For Each shape As Shape In Shapes.Items
                    shape.Draw(canvas, width / 720.0F, height / 540.0F)
                Next
                ' A FileStream takes the name as it is, so a name holding "\" is one file here. The
                ' picture is written as PNG data: the program reads it back by its content, and Mono's
                ' picture boxes draw no picture decoded from JPEG on the screen.
                Using stream As New FileStream(FileName, FileMode.Create)
                    picture.Save(stream, ImageFormat.Png)
                End Using
            End Using
        End Sub
    End Class

    Public Class Shapes
        Implements IEnumerable

        Friend ReadOnly Items As New List(Of Shape)

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Integer) As Shape
            Get
                If Index < 1 OrElse Index > Items.Count Then Throw New ArgumentOutOfRangeException(NameOf(Index), "There is no shape " & Index & ".")
                Return Items(Index - 1)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function

        Public Function AddLabel(Orientation As MsoTextOrientation, Left As Single, Top As Single, Width As Single,
                                 Height As Single) As Shape
            Items.Add(New Shape(0, New RectangleF(Left, Top, Width, Height)))
            Return Items(Items.Count - 1)
        End Function

        Public Function AddShape(Type As MsoAutoShapeType, Left As Single, Top As Single, Width As Single,
                                 Height As Single) As Shape
            ' As in PowerPoint, a number that is no autoshape type, such as 0, is refused.
            If Type < 1 Then Throw New ArgumentException("The specified value is out of range.")
            Items.Add(New Shape(Type, New RectangleF(Left, Top, Width, Height)))
            Return Items(Items.Count - 1)
        End Function
    End Class

    Public Class Shape
        ' 0 for a text shape, otherwise the autoshape type.
        Friend ReadOnly AutoShapeType As Integer
        Friend ReadOnly Bounds As RectangleF
        Friend Text As String = ""

        Friend Sub New(type As Integer, place As RectangleF)
            AutoShapeType = type
            Bounds = place
        End Sub

        ' Labels and autoshapes both can hold text, as in PowerPoint.
        Public ReadOnly Property HasTextFrame As MsoTriState = MsoTriState.msoTrue

        Public ReadOnly Property TextFrame As TextFrame
            Get
                Return New TextFrame(Me)
            End Get
        End Property

        Public ReadOnly Property TextFrame2 As New TextFrame2()
        Public ReadOnly Property Fill As New FillFormat()
        Public ReadOnly Property Line As New LineFormat()

        Friend Sub Draw(canvas As Graphics, scaleX As Single, scaleY As Single)
            Dim place As New RectangleF(Bounds.X * scaleX, Bounds.Y * scaleY, Bounds.Width * scaleX, Bounds.Height * scaleY)
            If AutoShapeType <> 0 Then
                Using brush As New SolidBrush(ColorTranslator.FromOle(Fill.ForeColor.RGB)),
                      pen As New Pen(ColorTranslator.FromOle(Line.ForeColor.RGB))
                    canvas.FillRectangle(brush, place)
                    canvas.DrawRectangle(pen, place.X, place.Y, place.Width, place.Height)
                End Using
            End If
            If Text.Length > 0 Then
                Using font As New Font(FontFamily.GenericSansSerif, Math.Max(1.0F, TextFrame2.TextRange.Font.Size * scaleY), GraphicsUnit.Pixel)
                    canvas.DrawString(Text, font, Brushes.Black, place.Location)
                End Using
            End If
        End Sub
    End Class

    Public Class TextFrame
        Private ReadOnly _shape As Shape

        Friend Sub New(shape As Shape)
            _shape = shape
        End Sub

        Public ReadOnly Property HasText As MsoTriState
            Get
                Return If(_shape.Text.Length > 0, MsoTriState.msoTrue, MsoTriState.msoFalse)
            End Get
        End Property

        Public ReadOnly Property TextRange As TextRange
            Get
                Return New TextRange(_shape, 1, -1)
            End Get
        End Property
    End Class

    ' Characters Start (from 1) to Start + Length - 1 of a shape's text; a length of -1 reaches to
    ' the end of the text.
    Public Class TextRange
        Private ReadOnly _shape As Shape
        Private ReadOnly _start As Integer
        Private ReadOnly _length As Integer

        Friend Sub New(shape As Shape, start As Integer, length As Integer)
            _shape = shape
            _start = start
            _length = length
        End Sub

        Public ReadOnly Property Start As Integer
            Get
                Return _start
            End Get
        End Property

        Public ReadOnly Property Length As Integer
            Get
                Return If(_length = -1, _shape.Text.Length - _start + 1, _length)
            End Get
        End Property

        Public Property Text As String
            Get
                Return _shape.Text.Substring(_start - 1, Length)
            End Get
            Set(value As String)
                _shape.Text = _shape.Text.Remove(_start - 1, Length).Insert(_start - 1, If(value, ""))
            End Set
        End Property

        ' Finds FindWhat after the first After characters of this range, or returns Nothing.
        Public Function Find(FindWhat As String, Optional After As Integer = 0,
                             Optional MatchCase As MsoTriState = MsoTriState.msoFalse,
                             Optional WholeWords As MsoTriState = MsoTriState.msoFalse) As TextRange
            If String.IsNullOrEmpty(FindWhat) Then Return Nothing
            Dim content As String = Text
            Dim comparison As StringComparison = If(MatchCase = MsoTriState.msoFalse, StringComparison.OrdinalIgnoreCase, StringComparison.Ordinal)
            Dim position As Integer = Math.Max(After, 0)
            Do While position <= content.Length
                Dim found As Integer = content.IndexOf(FindWhat, position, comparison)
                If found = -1 Then Return Nothing
                Dim ending As Integer = found + FindWhat.Length
                Dim wordStarts As Boolean = found = 0 OrElse Not Char.IsLetterOrDigit(content(found - 1))
                Dim wordEnds As Boolean = ending = content.Length OrElse Not Char.IsLetterOrDigit(content(ending))
                If WholeWords = MsoTriState.msoFalse OrElse (wordStarts AndAlso wordEnds) Then
                    Return New TextRange(_shape, _start + found, FindWhat.Length)
                End If
                position = found + 1
            Loop
            Return Nothing
        End Function
    End Class

    ' A new autoshape is white with a black line.
    Public Class FillFormat
        Public ReadOnly Property ForeColor As New ColorFormat() With {.RGB = &HFFFFFF}
    End Class

    Public Class LineFormat
        Public ReadOnly Property ForeColor As New ColorFormat()
    End Class

    ' RGB is Office's colour number: red + green * 256 + blue * 65536.
    Public Class ColorFormat
        Public Property RGB As Integer
    End Class

    ' A show runs in no window here, so SlideShowWindows.Count stays 0.
    Public Class SlideShowSettings
        Public Property StartingSlide As Integer
        Public Property EndingSlide As Integer

        Public Sub Run()
        End Sub
    End Class

    Public Class SlideShowWindows
        Public ReadOnly Property Count As Integer = 0
    End Class

    ' Reads and writes the text format described at the top of this file.
    Friend Module SlideFile
        Private ReadOnly ShapeLine As New Regex("^\[shape (-?\d+)\]$")

        Friend Function Read(fileName As String) As List(Of Slide)
            Dim slides As New List(Of Slide) From {New Slide()}
            For Each line As String In File.ReadAllLines(fileName, Encoding.UTF8)
                If line = "---" Then
                    slides.Add(New Slide())
                ElseIf line.Length > 0 Then
                    Dim shapes As Shapes = slides(slides.Count - 1).Shapes
                    Dim top As Single = 36 + 48 * shapes.Count
                    Dim match As Match = ShapeLine.Match(line)
                    If match.Success Then
                        shapes.AddShape(CType(Integer.Parse(match.Groups(1).Value), MsoAutoShapeType), 36, top, 648, 48)
                    Else
                        shapes.AddLabel(MsoTextOrientation.msoTextOrientationHorizontal, 36, top, 648, 48).TextFrame.TextRange.Text = line
                    End If
                End If
            Next
            Return slides
        End Function

        Friend Sub Write(fileName As String, slides As Slides)
            File.WriteAllLines(fileName, LinesOf(slides), New UTF8Encoding(False))
        End Sub

        ' The slides as the lines of a file.
        Friend Function LinesOf(slides As Slides) As List(Of String)
            Dim lines As New List(Of String)
            For Each slide As Slide In slides.Items
                If slide IsNot slides.Items(0) Then lines.Add("---")
                For Each shape As Shape In slide.Shapes.Items
                    lines.Add(If(shape.AutoShapeType <> 0, "[shape " & shape.AutoShapeType & "]", shape.Text))
                Next
            Next
            Return lines
        End Function

        ' The part of a path after its last "\" or "/".
        Friend Function NameOfFile(path As String) As String
            Return path.Substring(path.LastIndexOfAny({"\"c, "/"c}) + 1)
        End Function
    End Module

End Namespace
