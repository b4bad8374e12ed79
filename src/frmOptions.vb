''' <summary>
''' Lays out one checkbox per entry in Form1.URLShorteners in a two-column grid, each ticked from
''' that entry's enabled setting and shown beside two general options, and writes everything back to
''' My.Settings only when OK is pressed. Typing a letter scrolls to the first matching shortener,
''' and a master checkbox sets every box at once. Load creates the checkboxes that the other
''' handlers reach through the shared array.
''' </summary>
Public Class frmOptions
    ''' <summary>
    ''' Set to true only while the master checkbox loops over every box, then set back to false.
    ''' </summary>
    Public blnCheckingUncheckingBoxes As Boolean

    Private Sub frmOptions_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim i As Integer
        For i = 0 To Form1.URLShorteners.Length - 1
            ' LCase lets an uppercase key match too, and Exit For keeps the scroll on the first
            ' match in array order.
            If Form1.URLShorteners(i).strShortenerURL.StartsWith(LCase(e.KeyChar)) Then
                pnlEnabledURLShorteners.ScrollControlIntoView(Form1.URLShorteners(i).chkCheckbox)
                Exit For
            End If
        Next
    End Sub

    Private Sub frmOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        ' New boxes are made on every load, and indexes 0 and 1 below need at least two
        ' shorteners.
        For i = 0 To Form1.URLShorteners.Length - 1
            Form1.URLShorteners(i).chkCheckbox = New Form1.ShortenerCheckboxes
        Next
        Form1.URLShorteners(0).chkCheckbox.Location = New Point(3, 3)
        Form1.URLShorteners(0).chkCheckbox.Text = Form1.URLShorteners(0).strShortenerURL
        Form1.URLShorteners(0).chkCheckbox.Checked = Form1.URLShorteners(0).EnabledSetting
        Form1.URLShorteners(1).chkCheckbox.Location = New Point(135, 3)
        Form1.URLShorteners(1).chkCheckbox.Text = Form1.URLShorteners(1).strShortenerURL
        Form1.URLShorteners(1).chkCheckbox.Checked = Form1.URLShorteners(1).EnabledSetting
        ' Each box takes the X of the box two places back and sits 23 pixels lower, so index 2
        ' lands at (3, 26), index 3 at (135, 26) and index 4 at (3, 49).
        For i = 2 To Form1.URLShorteners.Length - 1
            Form1.URLShorteners(i).chkCheckbox.Text = Form1.URLShorteners(i).strShortenerURL
            Form1.URLShorteners(i).chkCheckbox.Checked = Form1.URLShorteners(i).EnabledSetting
            '-2 because we want to be 2 elements, not 1 :P So we count the element on this row (-1) and the one on the previous row (-2)
            Form1.URLShorteners(i).chkCheckbox.Location = New Point(Form1.URLShorteners(i - 2).chkCheckbox.Location.X, Form1.URLShorteners(i - 2).chkCheckbox.Location.Y + 23)
        Next
        For i = 0 To Form1.URLShorteners.Length - 1
            pnlEnabledURLShorteners.Controls.Add(Form1.URLShorteners(i).chkCheckbox)
        Next
        chkShowMessageAfterCopying.Checked = My.Settings.blnClipboardMessageBox
        chkSortByLength.Checked = My.Settings.blnSortByLength
        pnlEnabledURLShorteners.Select()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        My.Settings.blnClipboardMessageBox = chkShowMessageAfterCopying.Checked
        My.Settings.blnSortByLength = chkSortByLength.Checked
        Dim i As Integer
        For i = 0 To Form1.URLShorteners.Length - 1
            ' Each shortener saves its own state before My.Settings.Save persists everything, and
            ' FindEnabledShorteners runs only after that.
            Form1.URLShorteners(i).SaveSetting()
        Next
        My.Settings.Save()
        Form1.FindEnabledShorteners()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub chkSelectDeselectAll_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelectDeselectAll.CheckStateChanged
        ' Created skips events raised while the form is still being built, and the indeterminate
        ' state is ignored so only a definite tick or clear is pushed to every box.
        If Me.Created And chkSelectDeselectAll.CheckState <> CheckState.Indeterminate Then
            Me.blnCheckingUncheckingBoxes = True
            If chkSelectDeselectAll.Checked = True Then 'if is checked
                Dim i As Integer
                For i = 0 To Form1.URLShorteners.Length - 1
                    Form1.URLShorteners(i).chkCheckbox.Checked = True
                Next
            Else
                Dim i As Integer
                For i = 0 To Form1.URLShorteners.Length - 1
                    Form1.URLShorteners(i).chkCheckbox.Checked = False
                Next
            End If
            Me.blnCheckingUncheckingBoxes = False
        End If
    End Sub
End Class
