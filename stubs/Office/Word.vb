' Stand-in for Word's object model (Microsoft.Office.Interop.Word): it keeps each document's text
' and shapes in memory and shows no window. CreateObject("Word.Application") makes the
' Application through its ProgId.

Imports System.Collections.Generic
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports Microsoft.Office.Core

Namespace Microsoft.Office.Interop.Word

    <ProgId("Word.Application")>
    Public Class Application
        Public Sub New()
            Selection = New Selection(Me)
        End Sub

        Public Property Visible As Boolean
        Public ReadOnly Property Documents As New Documents()
        Public ReadOnly Property Selection As Selection
    End Class

    Public Class Documents
        Friend ReadOnly Items As New List(Of Document)

        ' The new document is the active one.
        Public Function Add() As Document
            Items.Add(New Document())
            Return Items(Items.Count - 1)
        End Function
    End Class

    Public Class Document
        Private ReadOnly _content As New Range()

        Public ReadOnly Property Shapes As New Shapes()
        Public ReadOnly Property Paragraphs As New Paragraphs()

        ' The whole text of the document.
        Public Function Range() As Range
            Return _content
        End Function
    End Class

    ' The insertion point, at the end of the active document.
    Public Class Selection
        Private ReadOnly _application As Application

        Friend Sub New(application As Application)
            _application = application
        End Sub

        ' Adds the clipboard's text to the active document.
        Public Sub Paste()
            Dim documents As List(Of Document) = _application.Documents.Items
            If documents.Count = 0 Then Throw New InvalidOperationException("No document is open.")
            Dim content As Range = documents(documents.Count - 1).Range()
            content.Text &= Clipboard.GetText()
        End Sub
    End Class

    Public Class Range
        Public Property Text As String = ""
    End Class

    ' Every paragraph here is single-spaced already.
    Public Class Paragraphs
        Public Sub Space1()
        End Sub
    End Class

    Public Class Shapes
        Friend ReadOnly Items As New List(Of Shape)

        Public Function AddTextbox(Orientation As MsoTextOrientation, Left As Single, Top As Single, Width As Single,
                                   Height As Single) As Shape
            Items.Add(New Shape())
            Return Items(Items.Count - 1)
        End Function
    End Class

    Public Class Shape
        Public ReadOnly Property TextFrame As New TextFrame()
        Public ReadOnly Property Line As New LineFormat()
    End Class

    Public Class TextFrame
        Public ReadOnly Property TextRange As New Range()
        ' True is kept as -1, as in Office.
        Public Property AutoSize As Integer
    End Class

    Public Class LineFormat
        Public ReadOnly Property ForeColor As New ColorFormat()
    End Class

    ' RGB is Office's colour number: red + green * 256 + blue * 65536.
    Public Class ColorFormat
        Public Property RGB As Integer
    End Class

End Namespace
