Imports System.Reflection

''' <summary>
''' Joins the MURLS collection, so these tests share the one program run that ProgramRun holds and
''' run one after another on the same Form1; each test puts back any setting it changes.
''' </summary>
<Collection("MURLS")>
Public Class ListTests

    ''' <summary>
    ''' Form1's AddURL is private, so it is reached by reflection on the shared Main form; callers
    ''' run it inside OnUI because it changes the list box.
    ''' </summary>
    Private Sub AddURL(ByVal strURL As String, ByVal strWebsite As String)
        GetType(Form1).GetMethod("AddURL", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main, {strURL, strWebsite})
    End Sub

    ''' <summary>
    ''' Replaces the list's items with aryURLs on the UI thread and hands back the list box; called
    ''' with no arguments it leaves the list empty.
    ''' </summary>
    Private Function Fill(ParamArray aryURLs() As String) As ListBox
        Return OnUI(Function()
                        Main.lstShortenedURLs.Items.Clear()
                        Main.lstShortenedURLs.Items.AddRange(aryURLs)
                        Return Main.lstShortenedURLs
                    End Function)
    End Function

    <Fact>
    Public Sub Copying_PutsTheSelectedItemsOnTheClipboard()
        Dim lstURLs As ListBox = Fill("http://is.gd/a", "http://bit.ly/b", "http://j.mp/c")

        ' A double-click copies the item and says so.
        Assert.Equal("Success: Successfully copied http://bit.ly/b to the clipboard", OnUIAnswering(Sub()
                                                                                                      lstURLs.SetSelected(1, True)
                                                                                                      Raise(lstURLs, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 20, 0))
                                                                                                  End Sub))
        Assert.Equal("http://bit.ly/b", OnUI(Function() Clipboard.GetText()))

        ' The context menu's Copy joins the selected items by line breaks.
        Assert.Equal("Success: Successfully copied the selected URLs to the clipboard", OnUIAnswering(Sub()
                                                                                                          ' The list keeps several items selected, so
                                                                                                          ' selecting item 2 adds to item 1 and both are
                                                                                                          ' copied.
                                                                                                          lstURLs.SetSelected(2, True)
                                                                                                          Main.cntxtmnuCopy.PerformClick()
                                                                                                      End Sub))
        Assert.Equal("http://bit.ly/b" & vbCrLf & "http://j.mp/c", OnUI(Function() Clipboard.GetText()))

        ' Ctrl+A selects all and Ctrl+C copies it, saying so on KeyUp.
        Assert.Null(OnUIAnswering(Sub()
                                      ' No box opens while the keys go down: Ctrl+A selects all
                                      ' three items and Ctrl+C copies them, but the message waits
                                      ' for the KeyUp raised below.
                                      Raise(lstURLs, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.A))
                                      Raise(lstURLs, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.C))
                                  End Sub))
        Assert.Equal("http://is.gd/a" & vbCrLf & "http://bit.ly/b" & vbCrLf & "http://j.mp/c", OnUI(Function() Clipboard.GetText()))
        Assert.Equal("Success: Successfully copied the selected URLs to the clipboard", OnUIAnswering(Sub() Raise(lstURLs, "OnKeyUp", New KeyEventArgs(Keys.Control Or Keys.C))))
    End Sub

    <Fact>
    Public Sub Copying_WithTheMessageOff_OpensNoMessageBox()
        Dim lstURLs As ListBox = Fill("http://is.gd/a", "http://bit.ly/b")
        ' Settings are shared by the whole run, so the Finally below turns the message back on for
        ' later tests.
        OnUI(Sub() Settings.blnClipboardMessageBox = False)
        Try
            Assert.Null(OnUIAnswering(Sub()
                                          lstURLs.SetSelected(0, True)
                                          Raise(lstURLs, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0))
                                          Raise(lstURLs, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.C))
                                          Raise(lstURLs, "OnKeyUp", New KeyEventArgs(Keys.Control Or Keys.C))
                                      End Sub))
            ' Only item 0 was selected, and both the double-click and Ctrl+C copied it without
            ' opening a box.
            Assert.Equal("http://is.gd/a", OnUI(Function() Clipboard.GetText()))
        Finally
            OnUI(Sub() Settings.blnClipboardMessageBox = True)
        End Try
    End Sub

    <Fact>
    Public Sub AddURL_ListsBadAnswersAsErrors_AndSortsByLength()
        ' Each call empties the list and adds the same seven answers, so both orders below start
        ' from the same state. The https ur.ly link, the safe.mn link holding markup characters
        ' and the empty xr.com answer each become the site's name followed by Error. Sorted, the
        ' lengths run 12, 13, 13, 14, 14, 15, 17, and the ties j.mp/xr.com and safe.mn/ur.ly keep
        ' arrival order.
        Dim fnAddAnswers As Func(Of String()) = Function() OnUI(Function()
                                                                   Dim lstURLs As ListBox = Fill()
                                                                   For Each aryAnswer() As String In {({"http://is.gd/abcd", "is.gd"}), ({"http://j.mp/x", "j.mp"}), ({"https://ur.ly/1", "ur.ly"}),
                                                                                                      ({"http://safe.mn/<b>", "safe.mn"}), ({"", "xr.com"}), ({"http://ur.ly/1", "ur.ly"}), ({"http://to.ly/ab", "to.ly"})}
                                                                       AddURL(aryAnswer(0), aryAnswer(1))
                                                                   Next
                                                                   Return lstURLs.Items.Cast(Of String).ToArray()
                                                               End Function)
        ' Sorted by length, ties in arrival order.
        Assert.Equal({"ur.ly: Error", "http://j.mp/x", "xr.com: Error", "safe.mn: Error", "http://ur.ly/1", "http://to.ly/ab", "http://is.gd/abcd"}, fnAddAnswers())

        ' With sorting off, the entries keep arrival order, each error sitting where its answer
        ' came in.
        OnUI(Sub() Settings.blnSortByLength = False)
        Try
            Assert.Equal({"http://is.gd/abcd", "http://j.mp/x", "ur.ly: Error", "safe.mn: Error", "xr.com: Error", "http://ur.ly/1", "http://to.ly/ab"}, fnAddAnswers())
        Finally
            OnUI(Sub() Settings.blnSortByLength = True)
        End Try
    End Sub
End Class
