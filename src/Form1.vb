Imports System.Threading
Imports System.IO
Imports System.Net
Imports System.Web.HttpUtility

Public Class Form1

    Dim blnMouseDown As Boolean
    Dim blnKeyDown As Boolean
    Dim blnOperation As Boolean
    Dim strURL As String
    Dim strUserState As String
    Dim strClipboardURL As String

    Dim thrdURLThread As Thread

    ''' <summary>
    ''' The upper bound is 30, so there are 31 slots (0 to 30). InitializeURLShorteners must give
    ''' every slot a strShortenerURL, because all loops read each slot's setting.
    ''' </summary>
    Public URLShorteners(30) As URLShortener

    Public Class URLShortener

        'Variables
        Public strShortenerURL As String = Nothing
        ''' <summary>
        ''' Each shortener owns one options checkbox. SaveSetting stores its Checked state under the
        ''' same name EnabledSetting reads.
        ''' </summary>
        Public chkCheckbox As New ShortenerCheckboxes
        Public strAPIURL As String = Nothing
        Public blnNeedsSpecificShorten As Boolean = False
        Public blnEncodeURL As Boolean = True
        Public intLineNumber As Integer = 0
        Public strURLPrefix As String = Nothing

        Private Function GetSettingString() As String
            ' The settings name is the host with dots turned into underscores, and a leading "_"
            ' if it starts with a digit. For example, "bit.ly" becomes "bit_ly" and "1.ab" becomes
            ' "_1_ab". strShortenerURL must be non-empty, and a setting with that exact name must
            ' exist.
            Dim strName As String = strShortenerURL.Replace(".", "_")
            If IsNumeric(strName.Chars(0)) Then
                strName = "_" & strName
            End If
            Return strName
        End Function

        Public Function EnabledSetting() As Boolean
            Return My.Settings.Item(GetSettingString)
        End Function

        Public Sub SaveSetting()
            My.Settings.Item(GetSettingString) = chkCheckbox.Checked
        End Sub

        Public Function ShortenURL(ByVal strURLtoShorten As String) As String

            Dim strEncodedURL As String = UrlEncode(strURLtoShorten)

            Try
                'Check an API was used
                If Not blnNeedsSpecificShorten Then
                    Dim objRequest As WebRequest

                    If blnEncodeURL Then
                        ' With blnEncodeURL False, as for vl.am, the long URL is appended raw as a
                        ' path.
                        objRequest = WebRequest.Create(strAPIURL & strEncodedURL)
                    Else
                        objRequest = WebRequest.Create(strAPIURL & strURLtoShorten)
                    End If

                    Using objResponse As WebResponse = objRequest.GetResponse, strReader As New StreamReader(objResponse.GetResponseStream)
                        ' intLineNumber is the number of lines skipped before the answer. For example,
                        ' 3 for ikr.me means the fourth line is used, and 1 for safe.mn means the
                        ' second.
                        For J = 0 To intLineNumber - 1
                            strReader.ReadLine()
                        Next

                        Return strURLPrefix & strReader.ReadLine()
                    End Using
                End If

                Dim strResponse As String
                'z.pe
                If strShortenerURL = "z.pe" Then
                    Using objResponse As WebResponse = WebRequest.Create(strAPIURL & strEncodedURL).GetResponse, objReader As New StreamReader(objResponse.GetResponseStream)
                        strResponse = objReader.ReadLine
                    End Using
                    If Not strResponse.Substring(0, 5) = "error" Then
                        Return ("http://z.pe/" & strResponse.Substring(5))
                    Else
                        Return "Error"
                    End If
                End If

                'arm.in
                If strShortenerURL = "arm.in" Then
                    Using objResponse As WebResponse = WebRequest.Create(strAPIURL & strURLtoShorten).GetResponse, objReader As New StreamReader(objResponse.GetResponseStream)
                        For I = 1 To 3
                            If I <> 3 Then
                                objReader.ReadLine()
                            Else
                                ' arm.in answers on its third line. The first 23 characters are
                                ' dropped and the text is cut at the first "<". If there is no "<",
                                ' Substring throws and the catch returns "Error".
                                strResponse = objReader.ReadLine.Substring(23)
                                strResponse = strResponse.Substring(0, strResponse.IndexOf("<"))

                                Return "http://" & strResponse
                            End If
                        Next
                    End Using

                End If


                ' Reached only when blnNeedsSpecificShorten is set for a host that neither branch
                ' above handles.
                Return "Error"
            Catch ex As WebException When ex.Message = "Thread was being aborted."
                ' Mono hands Stop's abort on as a WebException and drops it, so the worker is aborted again.
                Thread.CurrentThread.Abort()
            Catch ex As Exception When ex.Message <> "Thread was being aborted."
                Return "Error"
            End Try

        End Function



    End Class

    ''' <summary>
    ''' Initializes shorteners array
    ''' </summary>
    Private Sub InitializeURLShorteners()

        'Creates individual objects for each element in shorteners array
        For I = 0 To URLShorteners.Length - 1
            ' Every slot starts with the defaults: encoded URL, answer on the first line, no
            ' prefix. Only the differences are set below.
            URLShorteners(I) = New URLShortener
        Next

        'ad.ag
        With URLShorteners(0)
            .strShortenerURL = "ad.ag"
            .strAPIURL = "http://mobiletinyurl.com/create/?url="
            .strURLPrefix = "http://"
        End With
        'arm.in
        With URLShorteners(1)
            .strShortenerURL = "arm.in"
            .strAPIURL = "http://arm.in/arminize/"
            .blnNeedsSpecificShorten = True
        End With
        'bit.ly
        With URLShorteners(2)
            .strShortenerURL = "bit.ly"
            .strAPIURL = "http://api.bit.ly/shorten?version=2.0.1&format=text&login=exampleuser&apiKey=YOUR_BITLY_API_KEY&longUrl="
        End With
        'chilp.it
        With URLShorteners(3)
            .strShortenerURL = "chilp.it"
            .strAPIURL = "http://chilp.it/api.php?url="
        End With
        'fwd4.me
        With URLShorteners(4)
            .strShortenerURL = "fwd4.me"
            .strAPIURL = "http://api.fwd4.me/?key=YOUR_FWD4_API_KEY&url="
        End With
        'gkurl.us
        With URLShorteners(5)
            .strShortenerURL = "gkurl.us"
            .strAPIURL = "http://gkurl.us/api.php?action=shorturl&format=simple&url="
        End With
        'ikr.me
        With URLShorteners(6)
            .strShortenerURL = "ikr.me"
            .strAPIURL = "http://ikr.me/api/?url="
            .intLineNumber = 3
        End With
        'is.gd
        With URLShorteners(7)
            .strShortenerURL = "is.gd"
            .strAPIURL = "http://is.gd/api.php?longurl="
        End With
        'j.mp
        With URLShorteners(8)
            .strShortenerURL = "j.mp"
            .strAPIURL = "http://api.j.mp/shorten?version=2.0.1&format=text&login=exampleuser&apiKey=YOUR_BITLY_API_KEY&longUrl="
        End With
        'krz.ch
        With URLShorteners(9)
            .strShortenerURL = "krz.ch"
            .strAPIURL = "http://krz.ch/?module=ShortURL&file=Add&mode=API&url="
        End With
        'lin.io
        With URLShorteners(10)
            .strShortenerURL = "lin.io"
            .strAPIURL = "http://lin.io/?api=1&u="
        End With
        'linkee.com
        With URLShorteners(11)
            .strShortenerURL = "linkee.com"
            .strAPIURL = "http://api.linkee.com/1.0/shorten?format=text&input="
        End With
        'migre.me
        With URLShorteners(12)
            .strShortenerURL = "migre.me"
            .strAPIURL = "http://migre.me/api.txt?url="
        End With
        'qurl.com
        With URLShorteners(13)
            .strShortenerURL = "qurl.com"
            .strAPIURL = "http://qurl.com/automate.php?url="
        End With
        'safe.mn
        With URLShorteners(14)
            .strShortenerURL = "safe.mn"
            .strAPIURL = "http://safe.mn/api/?format=text&url="
            .intLineNumber = 1
        End With
        'short.ie
        With URLShorteners(15)
            .strShortenerURL = "short.ie"
            .strAPIURL = "http://short.ie/api?format=plain&url="
        End With
        'siteo.us
        With URLShorteners(16)
            .strShortenerURL = "siteo.us"
            .strAPIURL = "http://siteo.us/core.api/?url="
        End With
        'slki.ru
        With URLShorteners(17)
            .strShortenerURL = "slki.ru"
            .strAPIURL = "http://slki.ru/api/add/?url="
        End With
        'smfu.in
        With URLShorteners(18)
            .strShortenerURL = "smfu.in"
            .strAPIURL = "http://www.smfu.in/api/index.php?url="
        End With
        'ta.gd
        With URLShorteners(19)
            .strShortenerURL = "ta.gd"
            .strAPIURL = "http://tinyarro.ws/api-create.php?utfpure=1&suggest=_nounicode&host=ta.gd&url="
        End With
        'tinyarro.ws
        With URLShorteners(20)
            .strShortenerURL = "tinyarro.ws"
            .strAPIURL = "http://tinyarro.ws/api-create.php?utfpure=1&url="
        End With
        'tinyurl.com
        With URLShorteners(21)
            .strShortenerURL = "tinyurl.com"
            .strAPIURL = "http://tinyurl.com/api-create.php?url="
        End With
        'to.ly
        With URLShorteners(22)
            .strShortenerURL = "to.ly"
            .strAPIURL = "http://to.ly/api.php?text=1&longurl="
        End With
        'unfake.it
        With URLShorteners(23)
            .strShortenerURL = "unfake.it"
            .strAPIURL = "http://unfake.it/?a=api&url="
        End With
        'ur.ly
        With URLShorteners(24)
            .strShortenerURL = "ur.ly"
            .strAPIURL = "http://ur.ly/new.txt?href="
        End With
        'urli.nl
        With URLShorteners(25)
            .strShortenerURL = "urli.nl"
            .strAPIURL = "http://urli.nl/api.php?&format=simple&action=shorturl&url="
        End With
        'vl.am
        With URLShorteners(26)
            .strShortenerURL = "vl.am"
            .strAPIURL = "http://vl.am/api/shorten/plain/"
            .blnEncodeURL = False
        End With
        'voizle.com
        With URLShorteners(27)
            .strShortenerURL = "voizle.com"
            .strAPIURL = "http://api.voizle.com/?property=voizleurl&u="
        End With
        'xr.com
        With URLShorteners(28)
            .strShortenerURL = "xr.com"
            .strAPIURL = "http://api.xr.com/api?direct=y&link="
        End With
        'xrl.us
        With URLShorteners(29)
            .strShortenerURL = "xrl.us"
            .strAPIURL = "http://metamark.net/api/rest/simple?long_url="
        End With
        'z.pe
        With URLShorteners(30)
            .strShortenerURL = "z.pe"
            .strAPIURL = "http://api.z.pe/new.txt?href="
            .blnNeedsSpecificShorten = True
        End With
    End Sub

    ''' <summary>
    ''' The array must exist before FindEnabledShorteners reads each slot's setting.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Initializes shorteners array
        InitializeURLShorteners()

        'Finds out how many shorteners are selected to use and sets progress bar maximum accordingly
        FindEnabledShorteners()

    End Sub

    ''' <summary>
    ''' Starts or aborts the thread in which URLs are gathered
    ''' </summary>
    Private Sub btnShortenURL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShortenURL.Click

        ' The button text doubles as the running flag. It must match the "Stop" set below and the
        ' "Shorten URL" set in URLThreadExiting.
        If btnShortenURL.Text <> "Stop" Then
            'Thread is not running, so start it

            'Setup UI for adding URLs, change to Stop, and get the URL the user has entered
            pgsProgressBar.Value = 0
            pgsProgressBar.Visible = True
            lstShortenedURLs.Items.Clear()
            btnShortenURL.Text = "Stop"
            ' The URL is read on the UI thread before the worker starts. The worker never touches
            ' txtURL.
            strURL = txtURL.Text


            'Create the thread
            thrdURLThread = New Thread(AddressOf GetURLS)
            ' A background thread lets the process exit while a request is still pending.
            thrdURLThread.IsBackground = True

            'Start the thread
            thrdURLThread.Start()
        Else
            'Thread is running, so stop it
            Dim thrdAbort As New Thread(AddressOf AbortThread)
            thrdAbort.IsBackground = True
            thrdAbort.Start()

            ' The UI is reset to "Stopped" at once. When the abort lands, GetURLS ends before its
            ' own call to URLThreadExiting.
            URLThreadExiting(True)

        End If

    End Sub

    Private Sub AbortThread()
        thrdURLThread.Abort()
    End Sub

    ''' <summary>
    ''' Adds an URL to the ListBox
    ''' </summary>
    ''' <param name="strURL">The URL you wish to add</param>
    ''' <param name="strWebsite">The URL Shortener the URL came from</param>
    Private Sub AddURL(ByVal strURL As String, ByVal strWebsite As String)
        Dim strEntry As String

        If Len(strURL) <> 0 Then
            If strURL.StartsWith("http://") And Not strURL.Contains("<") Then
                strEntry = strURL
            Else
                strEntry = strWebsite & ": Error"
            End If
        Else
            strEntry = strWebsite & ": Error"
        End If

        ' The list stays sorted by ascending length. Ties keep arrival order, because the new item
        ' is appended when it is at least as long as the last, and otherwise goes before the first
        ' strictly longer one. For example, with lengths 18, 20 and 25, a new item of length 20 is
        ' inserted at index 2.
        If My.Settings.blnSortByLength Then
            If lstShortenedURLs.Items.Count = 0 Then
                lstShortenedURLs.Items.Add(strEntry)
            ElseIf strEntry.Length >= lstShortenedURLs.Items(lstShortenedURLs.Items.Count - 1).ToString.Length Then
                lstShortenedURLs.Items.Insert(lstShortenedURLs.Items.Count, strEntry)
            Else
                ' The new item is shorter than the last entry, so this loop always finds a place.
                For I = 0 To lstShortenedURLs.Items.Count - 1
                    If strEntry.Length < lstShortenedURLs.Items(I).ToString.Length Then
                        lstShortenedURLs.Items.Insert(I, strEntry)
                        Exit For
                    End If
                Next
            End If
        Else
            lstShortenedURLs.Items.Add(strEntry)
        End If

        lstShortenedURLs.Refresh()
        ' One step per enabled shortener, errors included, so the bar reaches the Maximum set by
        ' FindEnabledShorteners.
        pgsProgressBar.PerformStep()

    End Sub

    Private Sub txtURL_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtURL.DragDrop
        txtURL.Text = e.Data.GetData(DataFormats.Text)
    End Sub

    Private Sub txtURL_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtURL.DragEnter
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub txtURL_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtURL.KeyDown

        ' Enter is ignored on an empty box. Pressing it while shortening calls the same handler
        ' and so stops the run.
        If Len(txtURL.Text) <> 0 Then
            If e.KeyCode = Keys.Enter Then
                ' SuppressKeyPress keeps the Enter key from reaching the TextBox.
                e.SuppressKeyPress = True
                btnShortenURL_Click(btnShortenURL, New EventArgs)
            End If
        End If

    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub mnuAboutURLShortener_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAboutURLShortener.Click
        If AboutMURLS.Created = False Then
            AboutMURLS.Show()
        Else
            AboutMURLS.Focus()
        End If
    End Sub

    Private Sub mnuHelpDialog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpDialog.Click
        MessageBox.Show("Double-click a shortened URL to copy it to your clipboard, the rest is self-explanatory.", "Help")
    End Sub

    Private Sub mnuOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptions.Click
        If Not frmOptions.Created Then
            frmOptions.Show()
        Else
            frmOptions.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Finds out how many shorteners are enabled and sets progress bar maximum accordingly
    ''' </summary>
    Public Sub FindEnabledShorteners()

        Dim intEnabledShorteners As Integer

        For I = 0 To URLShorteners.Length - 1
            ' This must count the same set GetURLS visits. Both read EnabledSetting, or the
            ' progress bar will not end full.
            If URLShorteners(I).EnabledSetting = True Then
                intEnabledShorteners += 1
            End If
        Next

        pgsProgressBar.Maximum = intEnabledShorteners
    End Sub

    'MouseDownThing
    Private Sub lstShortenedURLs_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstShortenedURLs.MouseDown
        'Mark that it's safe to drag
        If e.Button = Windows.Forms.MouseButtons.Left And e.Clicks = 1 Then
            ' Only a single left click arms a drag, so a double-click copies without starting one.
            blnMouseDown = True
        End If

    End Sub

    'MouseUpThing
    Private Sub lstShortenedURLs_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstShortenedURLs.MouseUp
        'Cancel drag
        blnMouseDown = False

        If e.Clicks = 1 And e.Button = Windows.Forms.MouseButtons.Right Then


            ' A Control or Shift right-click adds the item under the cursor to the selection. Any
            ' other right-click replaces the selection with that item.
            If ModifierKeys = Keys.Control Or ModifierKeys = Keys.Shift Then
                If lstShortenedURLs.IndexFromPoint(e.Location) <> -1 Then
                    lstShortenedURLs.SelectedIndices.Add(lstShortenedURLs.IndexFromPoint(e.Location))
                End If

                If lstShortenedURLs.SelectedIndices.Count > 0 Then
                    cntxtCopy.Show(lstShortenedURLs, e.Location)
                End If
            Else

                If lstShortenedURLs.IndexFromPoint(e.Location) <> -1 Then
                    lstShortenedURLs.SelectedIndices.Clear()
                    lstShortenedURLs.SelectedIndices.Add(lstShortenedURLs.IndexFromPoint(e.Location))
                    cntxtCopy.Show(lstShortenedURLs, e.Location)
                End If


            End If

        End If


    End Sub

    Private Sub lstShortenedURLs_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstShortenedURLs.MouseMove
        'See if it's safe to drag and if we've selected an item from the ListBox
        If blnMouseDown = True Then

            'Reset boolean so dragging doesn't run forever
            blnMouseDown = False

            'Verifies an item has been selected
            If lstShortenedURLs.SelectedIndex <> -1 Then

                'Initialize strURL, we need this way if we want to add a newline character to the end of every URL except the last one in the drag
                Dim strURL As String = Nothing

                'Special case: only one item selected
                If lstShortenedURLs.SelectedItems.Count = 1 Then
                    strURL = lstShortenedURLs.SelectedItem.ToString
                Else
                    'More than one item selected

                    For I = 0 To lstShortenedURLs.SelectedItems.Count - 2
                        'Append the URL to the String and add a newline character to the end
                        'We do this so when it is pasted, each URL will be on a new line
                        strURL += lstShortenedURLs.SelectedItems(I) & vbCrLf
                    Next

                    'Add the last URL in the list; having no newline char at the end allows the user to write something at the end of the pasted URL
                    'without having to delete the newline char
                    strURL += lstShortenedURLs.SelectedItems(lstShortenedURLs.SelectedItems.Count - 1)
                End If

                'Initiate drag operation
                lstShortenedURLs.DoDragDrop(strURL, DragDropEffects.Copy)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Goes through the shorteners array, and gets the URL of each shortener based on the original URL
    ''' </summary>
    Private Sub GetURLS()
        'Runs through URLShorteners() array
        For I As Integer = 0 To URLShorteners.Length - 1
            'If the shortener is enabled
            If URLShorteners(I).EnabledSetting Then
                'Say we are retrieving the URL from URLShorteners(I).strShortenerURL
                UpdateProgress(False, URLShorteners(I).strShortenerURL)

                'Add the URL with its corresponding shortener URL appended to the URL, and a tilde separating each
                UpdateProgress(True, URLShorteners(I).ShortenURL(strURL) & "~" & URLShorteners(I).strShortenerURL)

            End If

        Next

        URLThreadExiting()
    End Sub

    ''' <summary>
    ''' Resets the button text, shows Done or Stopped and hides the progress bar
    ''' </summary>
    Private Sub URLThreadExiting(Optional ByVal blnStopped As Boolean = False)

        If Me.InvokeRequired Then
            ' The MethodInvoker call passes no argument, so blnStopped is False and the label
            ' shows "Done". Only the worker reaches this branch.
            Me.Invoke(New MethodInvoker(AddressOf URLThreadExiting))
        Else
            'Change Stop back to Shorten URL, set the status and hide progress bar
            btnShortenURL.Text = "Shorten URL"

            If blnStopped = False Then
                lblStatus.Text = "Done"
            Else
                lblStatus.Text = "Stopped"
            End If

            pgsProgressBar.Visible = False

        End If

    End Sub


    ''' <summary>
    ''' Hacky way of doing this, I'm sure there is a better way, but I'm not able to find it
    ''' </summary>
    Private Sub DoProgressUpdate()

        ' Invoke is synchronous. The worker waits here until the status label or list entry is
        ' updated, which also paces GetURLS to one result at a time.
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf DoProgressUpdate))
        Else
            If Not blnOperation Then
                'Retrieving URL strUserState
                lblStatus.Text = "Retrieving URL from " & strUserState
            Else
                'strUserState contains URL, so add it
                AddURL(strUserState.Substring(0, strUserState.LastIndexOf("~")), strUserState.Substring(strUserState.LastIndexOf("~") + 1))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Updates the status message and/or toolstripprogressbar
    ''' </summary>
    ''' <param name="blnOperationToPass">Status message if false, URL otherwise</param>
    ''' <param name="strUserStateToPass">Status message text if status message, URL otherwise</param>
    Private Sub UpdateProgress(ByVal blnOperationToPass As Boolean, ByVal strUserStateToPass As String)

        'Hacky way of doing this
        blnOperation = blnOperationToPass
        ' Both fields are written on the worker thread and read on the UI thread. This only works
        ' because DoProgressUpdate uses Invoke, which does not return until the UI thread has used
        ' the values, so the next write cannot overwrite them first.
        strUserState = strUserStateToPass

        DoProgressUpdate()

    End Sub

    Private Sub lstShortenedURLs_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstShortenedURLs.MouseDoubleClick
        If lstShortenedURLs.SelectedIndex <> -1 Then
            BasicCopyFunction()
        End If
    End Sub

    Private Sub mnuCheckForUpdates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCheckForUpdates.Click
        'Create thread to check for updates
        Dim thrdCheckForUpdates As New Thread(AddressOf CheckForUpdates)
        thrdCheckForUpdates.IsBackground = True

        'Start the thread
        thrdCheckForUpdates.Start()
    End Sub

    Private Sub CheckForUpdates()
        'Handmade array containing the currently installed build of MURLS
        Dim aryoldversion() As Integer = {2, 4, 1}
        Try
            Dim strNewversion As String
            Using objResponse As WebResponse = WebRequest.Create("http://updates.example/murls/update.txt").GetResponse, objInstream As New StreamReader(objResponse.GetResponseStream)
                strNewversion = objInstream.ReadLine
            End Using
            Dim aryNewVersion() As String = strNewversion.Split(".")

            'I for loop iteration variable, Y for msgbox result
            Dim I As Integer, Y As MsgBoxResult
            For I = 0 To aryNewVersion.Length - 1

                If Val(aryNewVersion(I)) > aryoldversion(I) Then
                    Y = MsgBox("A new version of MURLS is available, would you like to visit the download page now?", MsgBoxStyle.YesNo, "Update Available")
                    If Y = MsgBoxResult.Yes Then
                        ' Mono hands no URL to the desktop's opener; on Linux that is xdg-open.
                        If Environment.OSVersion.Platform = PlatformID.Unix Then
                            System.Diagnostics.Process.Start("xdg-open", "http://updates.example/murls/downloads")
                        Else
                            System.Diagnostics.Process.Start("http://updates.example/murls/downloads")
                        End If
                    End If
                    Exit Sub
                ElseIf Val(aryNewVersion(I)) < aryoldversion(I) Then
                    Exit For
                End If

            Next
            MessageBox.Show("There are no updates available.", "No Updates Found")


        Catch ex As Exception
            MessageBox.Show("Error checking for updates", "Error")
        End Try


    End Sub

    'Handles clicking on the single Copy option in the context menu on ListBoxes
    Private Sub cntxtmnuCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cntxtmnuCopy.Click
        BasicCopyFunction()
    End Sub

    'Copies selected item(s) to clipboard, depending if one or multiple items are selected, and if showing a messagebox is enabled
    Private Sub lstShortenedURLs_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstShortenedURLs.KeyDown
        ' Modifiers must be exactly Control, so Ctrl+Shift+C does not copy.
        If e.Modifiers = Keys.Control And e.KeyCode = Keys.C Then
            If lstShortenedURLs.SelectedIndex <> -1 Then

                If lstShortenedURLs.SelectedItems.Count = 1 Then
                    Clipboard.SetText(lstShortenedURLs.SelectedItem.ToString)

                    If My.Settings.blnClipboardMessageBox Then
                        strClipboardURL = lstShortenedURLs.SelectedItem.ToString
                        ' The message is shown on KeyUp. blnKeyDown and strClipboardURL carry it
                        ' over from here.
                        blnKeyDown = True
                    End If
                Else
                    Dim strURL As String = Nothing

                    For I = 0 To lstShortenedURLs.SelectedItems.Count - 2
                        strURL += lstShortenedURLs.SelectedItems(I) & vbCrLf
                    Next

                    strURL += lstShortenedURLs.SelectedItems(lstShortenedURLs.SelectedItems.Count - 1)
                    Clipboard.SetText(strURL)

                    If My.Settings.blnClipboardMessageBox Then
                        strClipboardURL = "the selected URLs"
                        blnKeyDown = True
                    End If
                End If

            End If
            'ctrl+a (kind of like select all)
        ElseIf e.Modifiers = Keys.Control And e.KeyCode = Keys.A Then
            'Runs through list box list and selects each one
            For I = 0 To lstShortenedURLs.Items.Count - 1
                lstShortenedURLs.SetSelected(I, True)
            Next
        End If
    End Sub

    'Displays a messagebox showing what item(s) was(were) copied to the clipboard
    Private Sub lstShortenedURLs_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstShortenedURLs.KeyUp
        If blnKeyDown = True Then
            MessageBox.Show("Successfully copied " & strClipboardURL & " to the clipboard", "Success")
            blnKeyDown = False
        End If
    End Sub

    Private Sub BasicCopyFunction()
        'Copys the selected item(s) to the clipboard
        If lstShortenedURLs.SelectedItems.Count = 1 Then
            Clipboard.SetText(lstShortenedURLs.SelectedItem.ToString)

            'Show a success messagebox on copy, if enabled
            If My.Settings.blnClipboardMessageBox Then
                MessageBox.Show("Successfully copied " & lstShortenedURLs.SelectedItem.ToString & " to the clipboard", "Success")
            End If
        Else
            Dim strURL As String = Nothing

            For I = 0 To lstShortenedURLs.SelectedItems.Count - 2
                strURL += lstShortenedURLs.SelectedItems(I) & vbCrLf
            Next

            strURL += lstShortenedURLs.SelectedItems(lstShortenedURLs.SelectedItems.Count - 1)
            Clipboard.SetText(strURL)

            If My.Settings.blnClipboardMessageBox Then
                MessageBox.Show("Successfully copied the selected URLs to the clipboard", "Success")
            End If
        End If

    End Sub

    Public Class ShortenerCheckboxes
        Inherits CheckBox

        Private Sub ShortenerCheckboxes_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.CheckedChanged

            ' frmOptions sets this flag while it changes many boxes at once, so the three-state
            ' "select all" box is not recomputed for each one.
            If frmOptions.blnCheckingUncheckingBoxes = False Then

                Dim intCheckedBoxes As Integer

                For I As Integer = 0 To Form1.URLShorteners.Length - 1
                    If Form1.URLShorteners(I).chkCheckbox.Checked Then
                        intCheckedBoxes += 1
                    End If
                Next

                ' A count equal to the array length (31) means every shortener is checked.
                If intCheckedBoxes = Form1.URLShorteners.Length Then
                    frmOptions.chkSelectDeselectAll.CheckState = CheckState.Checked
                ElseIf intCheckedBoxes = 0 Then
                    frmOptions.chkSelectDeselectAll.CheckState = CheckState.Unchecked
                Else
                    frmOptions.chkSelectDeselectAll.CheckState = CheckState.Indeterminate
                End If
            End If
        End Sub


    End Class

End Class
