Partial Public Class myHome
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the Presentation Songs titles, in list order, into slots 0 to 100 of _selSongList, so
    ''' at most 101 titles are kept.
    ''' </summary>
    Sub saveSongList()
        ' Button6 puts these titles back and stops at the first empty slot.
        For i = 0 To 100
            ' Every slot is cleared first. If the new list is shorter than the last saved one, no
            ' old titles are left after it, and Button6 meets an empty slot where the new list
            ' ends.
            _selSongList(i) = Nothing
        Next
        ' Math.Min stops the copy at 101 items. A list of 120 songs fills slots 0 to 100, and the
        ' last 19 titles are not saved.
        For i = 0 To Math.Min(selectedSongs.Items.Count, 101) - 1
            _selSongList(i) = selectedSongs.Items(i).ToString
        Next
    End Sub

    Private Sub DarkMode()
        Me.BackColor = Color.Black
        ' Me.Controls holds only the form's direct children. Controls inside panels or group boxes
        ' keep their colours.
        For Each ctrl As Control In Me.Controls
            If TypeOf ctrl Is MenuStrip Then
                ctrl.BackColor = Color.Black
                ctrl.ForeColor = Color.White
            End If
            If TypeOf ctrl Is Label Then
                ctrl.BackColor = Color.Black
                ctrl.ForeColor = Color.White
            End If
            If TypeOf ctrl Is TextBox Then
                ' Text boxes get a dark grey background with black text, while the other listed
                ' control types get black with white text.
                ctrl.BackColor = Color.DarkGray
                ctrl.ForeColor = Color.Black
            End If
            If TypeOf ctrl Is Button Then
                ctrl.BackColor = Color.Black
                ctrl.ForeColor = Color.White
            End If
            If TypeOf ctrl Is CheckBox Then
                ctrl.BackColor = Color.Black
                ctrl.ForeColor = Color.White
            End If
        Next
    End Sub

End Class
