''' <summary>
''' Shows the about box: loading writes the assembly's major, minor and build numbers into the
''' version label, and OK closes the form.
''' </summary>
Public Class AboutMURLS

    Private Sub AboutMURLS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With My.Application.Info.Version
            lblVersion.Text = "Version " & .Major & "." & .Minor & "." & .Build
        End With
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
