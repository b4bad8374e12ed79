''' <summary>
''' Checks two menu items: the about item opens the about box showing the product name and the
''' assembly version, expected here as 2.4.1, and its OK closes and disposes that form; the help
''' item shows a box whose text starts with the double-click hint.
''' </summary>
<Collection("MURLS")>
Public Class MenuTests

    <Fact>
    Public Sub About_ShowsNameAndVersion_AndOKClosesIt()
        Dim frmAbout As AboutMURLS = OnUI(Function()
                                              Main.mnuAboutURLShortener.PerformClick()
                                              Return Global.URL_Shortener.My.MyProject.Forms.AboutMURLS
                                          End Function)
        Assert.True(OnUI(Function() frmAbout.Visible))
        Assert.Equal({"MURLS", "Version 2.4.1"}, OnUI(Function() New String() {frmAbout.lblProductName.Text, frmAbout.lblVersion.Text}))
        OnUI(Sub() frmAbout.btnOK.PerformClick())
        Assert.True(OnUI(Function() frmAbout.IsDisposed))
    End Sub

    <Fact>
    Public Sub Help_ShowsItsMessage()
        Assert.StartsWith("Help: Double-click a shortened URL to copy it", OnUIAnswering(Sub() Main.mnuHelpDialog.PerformClick()))
    End Sub
End Class
