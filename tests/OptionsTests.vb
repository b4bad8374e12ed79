''' <summary>
''' Drives the Options dialog, which holds one checkbox per shortener. OK saves the ticked
''' shorteners and the copy-message and sort switches, and Form1 recounts its enabled shorteners;
''' Cancel keeps the old values; a tri-state box ticks or clears every shortener; a typed letter
''' scrolls the list. Because all tests share one program run, each closes the dialog, and the test
''' that saves resets the settings and Form1's list in its Finally.
''' </summary>
<Collection("MURLS")>
Public Class OptionsTests

    ''' <summary>
    ''' Opens the dialog and returns the boxes in the order of Form1.URLShorteners, which the
    ''' indexes below follow: 0 is ad.ag, 2 bit.ly, 19 ta.gd and 28 xr.com.
    ''' </summary>
    Private Function OpenOptions() As CheckBox()
        Return OnUI(Function()
                        Main.mnuOptions.PerformClick()
                        Return Main.URLShorteners.Select(Function(s) CType(s.chkCheckbox, CheckBox)).ToArray()
                    End Function)
    End Function

    <Fact>
    Public Sub OK_SavesTheChoice_AndForm1FollowsIt()
        Dim aryBoxes() As CheckBox = OpenOptions()
        ' The panel holds only the 31 shortener boxes.
        Assert.Equal(31, OnUI(Function() Options.pnlEnabledURLShorteners.Controls.Count))
        Assert.All(aryBoxes, Sub(c) Assert.True(c.Checked))
        Try
            OnUI(Sub()
                     aryBoxes(2).Checked = False
                     aryBoxes(19).Checked = False
                     Options.chkShowMessageAfterCopying.Checked = False
                     Options.chkSortByLength.Checked = False
                     Options.btnOK.PerformClick()
                 End Sub)
            Assert.False(OnUI(Function() Options.Created Or Options.Visible))
            ' There is one progress step per enabled shortener: 31 less the two unticked boxes
            ' gives 29.
            Assert.Equal(29, OnUI(Function() Main.pgsProgressBar.Maximum))
            ' What is read back from the saved settings file is what the next start sees.
            OnUI(Sub() Settings.Reload())
            ' is.gd stays True, so only the unticked boxes were saved as off.
            Assert.Equal({False, False, False, False, True}, OnUI(Function() New Boolean() {Settings.bit_ly, Settings.ta_gd, Settings.blnClipboardMessageBox, Settings.blnSortByLength, Settings.is_gd}))

            ' The boxes made on the next visit show the saved choice.
            aryBoxes = OpenOptions()
            ' Only bit.ly and ta.gd come back unticked.
            Assert.Equal({"bit.ly", "ta.gd"}, aryBoxes.Where(Function(c) Not c.Checked).Select(Function(c) c.Text).ToArray())
            Assert.False(OnUI(Function() Options.chkSortByLength.Checked))
            OnUI(Sub() Options.btnCancel.PerformClick())
        Finally
            ' Reset brings back the default settings, and FindEnabledShorteners makes Form1 count
            ' all 31 shorteners again, so later tests start as this one did.
            OnUI(Sub()
                     Settings.Reset()
                     Main.FindEnabledShorteners()
                 End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub Cancel_KeepsTheOldChoice()
        Dim aryBoxes() As CheckBox = OpenOptions()
        OnUI(Sub()
                 aryBoxes(0).Checked = False
                 Options.chkSortByLength.Checked = False
                 Options.btnCancel.PerformClick()
             End Sub)
        ' Cancel saved nothing, so ad.ag and sorting stay on and the progress bar still counts 31
        ' shorteners.
        Assert.True(OnUI(Function() Settings.ad_ag And Settings.blnSortByLength))
        Assert.Equal(31, OnUI(Function() Main.pgsProgressBar.Maximum))
        Assert.True(OpenOptions()(0).Checked)
        OnUI(Sub() Options.btnCancel.PerformClick())
    End Sub

    <Fact>
    Public Sub SelectDeselectAll_SetsEveryBox_AndShowsTheirState()
        Dim aryBoxes() As CheckBox = OpenOptions()
        Try
            ' With every box ticked, the select-all box shows Checked; turning one box off makes
            ' it Indeterminate.
            Assert.Equal(CheckState.Checked, OnUI(Function() Options.chkSelectDeselectAll.CheckState))
            OnUI(Sub() aryBoxes(5).Checked = False)
            Assert.Equal(CheckState.Indeterminate, OnUI(Function() Options.chkSelectDeselectAll.CheckState))

            ' A click on the indeterminate box sets every shortener as the box then shows (Windows
            ' unticks it, Mono ticks it); the next click, if any, unticks them all.
            OnUI(Sub() Raise(Options.chkSelectDeselectAll, "OnClick", EventArgs.Empty))
            ' The state the click left is read back, and every box must match it.
            Dim blnAll As Boolean = OnUI(Function() Options.chkSelectDeselectAll.CheckState = CheckState.Checked)
            Assert.All(aryBoxes, Sub(c) Assert.Equal(blnAll, c.Checked))
            If blnAll Then OnUI(Sub() Raise(Options.chkSelectDeselectAll, "OnClick", EventArgs.Empty))
            Assert.All(aryBoxes, Sub(c) Assert.False(c.Checked))
            Assert.Equal(CheckState.Unchecked, OnUI(Function() Options.chkSelectDeselectAll.CheckState))

            ' A single ticked box among cleared ones also shows Indeterminate, and clearing it
            ' again returns to Unchecked.
            OnUI(Sub() aryBoxes(7).Checked = True)
            Assert.Equal(CheckState.Indeterminate, OnUI(Function() Options.chkSelectDeselectAll.CheckState))
            OnUI(Sub() aryBoxes(7).Checked = False)
            Assert.Equal(CheckState.Unchecked, OnUI(Function() Options.chkSelectDeselectAll.CheckState))

            ' From Unchecked, one click ticks every box.
            OnUI(Sub() Raise(Options.chkSelectDeselectAll, "OnClick", EventArgs.Empty))
            Assert.All(aryBoxes, Sub(c) Assert.True(c.Checked))
            Assert.Equal(CheckState.Checked, OnUI(Function() Options.chkSelectDeselectAll.CheckState))
        Finally
            OnUI(Sub() Options.btnCancel.PerformClick())
        End Try
    End Sub

    <Fact>
    Public Sub TypingALetter_ScrollsToTheFirstShortenerStartingWithIt()
        Dim aryBoxes() As CheckBox = OpenOptions()
        Try
            ' Only the top of the list shows at first; xr.com lies below it.
            Dim fnShown As Func(Of CheckBox, Boolean) = Function(c) OnUI(Function() Options.pnlEnabledURLShorteners.ClientRectangle.Contains(c.Bounds))
            Assert.True(fnShown(aryBoxes(0)))
            Assert.False(fnShown(aryBoxes(28)))
            ' The key press is raised on the dialog itself, not on a box.
            OnUI(Sub() Raise(Options, "OnKeyPress", New KeyPressEventArgs("x"c)))
            Assert.True(fnShown(aryBoxes(28)))
            Assert.False(fnShown(aryBoxes(0)))
            ' The key is lowercased before it is looked up.
            OnUI(Sub() Raise(Options, "OnKeyPress", New KeyPressEventArgs("A"c)))
            Assert.True(fnShown(aryBoxes(0)))
        Finally
            OnUI(Sub() Options.btnCancel.PerformClick())
        End Try
    End Sub
End Class
