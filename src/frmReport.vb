' Shows a print preview of a report and lets the user zoom it, print it, save it or close the
' form. The report is either rich text pasted from the clipboard or a drawn order of service built
' from the shared _rSong, _rSongNumber, _rKey and _rStartNote arrays. PrintDocument1 feeds the
' preview, and Print_PrintPage draws each page. The text is split across pages by consuming
' stringToPrint, and documentContents refills it afterwards. Option Compare Text makes every
' string comparison here ignore case, including the fixed service item names.
Option Compare Text

Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.IO
Imports System.Windows.Forms
Imports System.Runtime.InteropServices

Public Class frmReport
    ''' <summary>
    ''' Used to post WM_VSCROLL messages to the preview control's window handle, so the mouse wheel
    ''' pages the preview.
    ''' </summary>
    Private Declare Auto Function SendMessage Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wp As IntPtr, ByVal lp As IntPtr) As IntPtr
    Const WM_MOUSEWHEEL As Integer = &H20A
    Const WM_VSCROLL = &H115
    Const SB_LINEUP = &H0
    Const SB_LINEDOWN = &H1
    Const SB_PAGEUP = &H2
    Const SB_PAGEDOWN = &H3
    Const SB_ENDSCROLL = &H8

    ''' <summary>
    ''' Full report text, kept so stringToPrint can be refilled after the last page and the next
    ''' rendering starts again from the top.
    ''' </summary>
    Private documentContents As String       
    Private stringToPrint As String

    Private Sub frmReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Load Report
        Try

            ' One row per page stacks all pages vertically in the preview.
            PrintPreviewControl1.Rows = _numberOfPages
            RTB1.Clear()
            If _Report = True Then
                ' The clipboard is pasted only in report mode; otherwise stringToPrint stays empty
                ' and only the drawn list appears.
                RTB1.Paste()
                stringToPrint = RTB1.Text
                documentContents = stringToPrint
            End If
            PrintPreviewControl1.Document = PrintDocument1
            PrintPreviewControl1.Zoom = 0.91

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Each page handler call draws one page; the PrintDocument keeps calling it while HasMorePages
    ''' is True.
    ''' </summary>
    Private Sub Print_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim fontCount As Font = New Font("MS Sans Serif", 12, FontStyle.Bold)
        Dim fontKey As Font = New Font("MS Sans Serif", 12, FontStyle.Regular)
        Dim fontRTB As Font = New Font("MS Sans Serif", 16, FontStyle.Underline)
        Dim fontTitle As Font = New Font("MS Sans Serif", 12, FontStyle.Italic)
        Dim l As Integer = 0
        If _Report = False Then
            stringToPrint = ""

            ' The border height grows with the line count. For example, 10 lines give a 400-unit
            ' box and 20 lines give a 600-unit box.
            If _numLines < 15 Then
                e.Graphics.DrawRectangle(Pens.Black, 40, 100, 400, _numLines * 40)
            Else
                e.Graphics.DrawRectangle(Pens.Black, 40, 100, 400, _numLines * 30)
            End If

            ' Rows start at y 115 and move down 25 per item, plus 10 more before a welcome row.
            Dim y As Integer = 115

            Dim titles As String()
            For l = 0 To _numLines - 1


                ' Titles over 32 characters are cut at the first '-', then at the first '_', then
                ' to at most five words plus "...". _rSong is overwritten, so later passes see the
                ' shortened title.
                If (Len(_rSong(l)) > 32) Then
                    titles = _rSong(l).Split("-"c)
                    _rSong(l) = titles(0)

                End If
                If (Len(_rSong(l)) > 32) Then
                    titles = _rSong(l).Split("_"c)
                    _rSong(l) = titles(0)

                End If
                If (Len(_rSong(l)) > 32) Then
                    titles = _rSong(l).Split(" "c)
                    ' For example, "Amazing grace how sweet the sound that saved" (44 characters)
                    ' becomes "Amazing grace how sweet the...".
                    _rSong(l) = String.Join(" ", titles, 0, Math.Min(5, titles.Length)) & "..."

                End If
                ' The welcome row prints its own text in bold at the number column instead of a
                ' number.
                If _rSong(l) = "Welcome and Announcements" Then
                    y = y + 10
                    e.Graphics.DrawString(_rSong(l), fontCount, Brushes.Black, 40, y)
                Else
                    e.Graphics.DrawString(_rSongNumber(l), fontCount, Brushes.Black, 40, y)
                    ' Prayer, Collection, Sermon, Lords Supper and Scripture Reading print only
                    ' their number. Other items add " - title" at x 80, and when _key is set they
                    ' also add key-startnote at x 385.
                    If _rSong(l) <> "Prayer" Then
                        If _rSong(l) <> "Collection" Then
                            If _rSong(l) <> "Sermon" Then
                                If _rSong(l) <> "Lords Supper" Then
                                    If _rSong(l) <> "Scripture Reading" Then
                                        e.Graphics.DrawString(" - " & _rSong(l), fontTitle, Brushes.Black, 80, y)

                                        If _key = True Then
                                            e.Graphics.DrawString(_rKey(l) & "-" & _rStartNote(l), fontKey, Brushes.Black, 385, y)
                                        End If
                                    End If

                                End If
                            End If
                        End If
                    End If
                End If

                y = y + 25
            Next
            titles = Nothing

        End If

        Dim charsFitted As Integer = 0
        Dim linesFilled As Integer = 0

        Try

            ' Measuring with the same font, margin size and format as the DrawString below gives
            ' the number of characters that actually fit on this page.
            e.Graphics.MeasureString(stringToPrint, RTB1.Font, _
            e.MarginBounds.Size, StringFormat.GenericTypographic, charsFitted, linesFilled)


            e.Graphics.DrawString(stringToPrint, RTB1.Font, Brushes.Black, _
            e.MarginBounds, StringFormat.GenericTypographic)

            ' The fitted characters are dropped. For example, with 5000 characters of which 3000
            ' fit, the next page starts at the remaining 2000.
            stringToPrint = stringToPrint.Substring(charsFitted)

            e.HasMorePages = (stringToPrint.Length > 0)


            ' Restores the full text so a later preview or print pass begins from the first
            ' character again.
            If e.HasMorePages = False Then
                stringToPrint = documentContents
            End If
        Catch printError As Exception

        End Try
        fontCount.Dispose()
        fontKey.Dispose()
        fontRTB.Dispose()
        fontTitle.Dispose()
    End Sub

    ''' <summary>
    ''' Builds a separate PrintDocument wired to the same page handler, so it shares stringToPrint
    ''' and documentContents with the preview.
    ''' </summary>
    Public Function PreparePrintDocument() As PrintDocument
        Dim pd As PrintDocument = New PrintDocument()
        AddHandler pd.PrintPage, AddressOf Print_PrintPage
        PreparePrintDocument = pd
    End Function

    Private Sub ToolStripButton2_Click(ByVal sender As Object, _
 ByVal e As EventArgs) Handles ToolStripButton2.Click

        ' Be sure to put a PrintDocument component on your form
        Dim printDlg As New PrintDialog()
        ' The preview holds PrintDocument1, so the print goes through a document of its own.
        printDlg.Document = PreparePrintDocument()
        Dim result As DialogResult = printDlg.ShowDialog()

        ' Resets the text to the full RichTextBox contents before printing, so pagination starts
        ' at the beginning whatever state the preview left.
        stringToPrint = RTB1.Text

        If result = DialogResult.OK Then
            printDlg.Document.Print()
        End If

    End Sub
    Private Sub ToolStripButton3_Click(ByVal sender As Object, _
ByVal e As EventArgs) Handles ToolStripButton3.Click
        ' Unlike Ctrl+wheel zoom, this button has no upper limit.
        PrintPreviewControl1.Zoom = PrintPreviewControl1.Zoom + 0.1
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As Object, _
ByVal e As EventArgs) Handles ToolStripButton4.Click
        ' Zooming out stops at a tenth, the mouse wheel's minimum.
        PrintPreviewControl1.Zoom = Math.Max(PrintPreviewControl1.Zoom - 0.1, 0.1)
    End Sub
    Private Sub ToolStripButton5_Click(ByVal sender As Object, _
ByVal e As EventArgs) Handles ToolStripButton5.Click
        Me.Close()
    End Sub
    Private Sub ToolStripButton1_Click(ByVal sender As Object, _
ByVal e As EventArgs) Handles ToolStripButton1.Click
        ' Saving only happens when there is text. It writes the plain Text, not rich text,
        ' whatever extension is chosen.
        If RTB1.TextLength > 0 Then
            SaveDlg.Filter = "doc Files (*.doc)|*.doc|RTF Files (*.rtf)|*.rtf" + _
            "|TXT Files (*.txt)|*.txt|All Files (*.)| *."

            If (SaveDlg.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                File.WriteAllText(SaveDlg.FileName, RTB1.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' ModifierKeys must equal Control exactly, so Ctrl together with Shift or Alt falls through to
    ''' scrolling.
    ''' </summary>
    Private Sub frmReport_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel

        Dim _zoom As Double = PrintPreviewControl1.Zoom


        ' If the user is holding down the Control key then zoom the
        ' report current report scale by a tenth for each scroll of the wheel.

        If (System.Windows.Forms.Control.ModifierKeys = Keys.Control) Then

            ' Increment the zoom value based on the amount Listpane is scrolled.
            _zoom += (e.Delta / 1200) * (1 + (_zoom / 2))

            ' Enforce minimum and max zoom levels.
            If _zoom < 0.1 Then _zoom = 0.1
            ' The zoom step grows with the current zoom. For example, at zoom 1.0 one notch (delta
            ' 120) adds 0.1 × 1.5 = 0.15, giving 1.15, and Fix then yields 1.1.
            If _zoom > 5 Then _zoom = 5

            ' Round to the nearest tenth.
            _zoom = Fix(_zoom * 10) / 10

            PrintPreviewControl1.Zoom = _zoom

            ' Otherwise, simulate a scroll event for each time
            ' the scroll wheel is turned.
        Else

            ' A negative delta means the wheel turned toward the user. Each wheel event moves one
            ' whole page up or down.
            If e.Delta < 0 Then

                ' Scroll down.
                SendMessage(PrintPreviewControl1.Handle, _
                WM_VSCROLL, SB_PAGEDOWN, IntPtr.Zero)

            Else

                ' Scroll up.
                SendMessage(PrintPreviewControl1.Handle, _
                WM_VSCROLL, SB_PAGEUP, IntPtr.Zero)

            End If

            ' Stop scrolling. Otherwise it moves to fast.
            SendMessage(PrintPreviewControl1.Handle, _
            WM_VSCROLL, SB_ENDSCROLL, IntPtr.Zero)

        End If

    End Sub

End Class
