''' <summary>
''' Checks that 31 distinct shorteners load, that the progress bar maximum counts the enabled ones,
''' and that clearing one setting disables only its own shortener.
''' </summary>
<Collection("MURLS")>
Public Class StartTests

    <Fact>
    Public Sub Start_LoadsEachShortenerWithItsOwnSetting()
        Dim aryNames() As String = OnUI(Function() Main.URLShorteners.Select(Function(s) s.strShortenerURL).ToArray())
        Assert.Equal(31, aryNames.Distinct().Count())
        Assert.Equal(31, OnUI(Function() Main.pgsProgressBar.Maximum))

        ' Turning one setting off turns off that shortener alone.
        OnUI(Sub() Settings("ta_gd") = False)
        Try
            Assert.Equal({"ta.gd"}, OnUI(Function() Main.URLShorteners.Where(Function(s) Not s.EnabledSetting).Select(Function(s) s.strShortenerURL).ToArray()))
            OnUI(Sub() Main.FindEnabledShorteners())
            ' The maximum is recounted only after FindEnabledShorteners runs, giving 31 minus the
            ' one disabled, which is 30.
            Assert.Equal(30, OnUI(Function() Main.pgsProgressBar.Maximum))
        Finally
            ' The setting is restored and recounted even when an assertion fails, so the maximum
            ' returns to its starting count for later tests.
            OnUI(Sub()
                     Settings("ta_gd") = True
                     Main.FindEnabledShorteners()
                 End Sub)
        End Try
    End Sub
End Class
