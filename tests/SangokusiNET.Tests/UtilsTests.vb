''' <summary>t3.Common.Utils.CreateForm's watch on a modeless form's closing.</summary>
Public Class UtilsTests

    <Fact>
    Public Sub AWatchedFormHidesWhenClosedButLetsTheApplicationExit()
        Dim child As Form = t3.Common.Utils.CreateForm(Nothing, GetType(Form))
        child.Show()
        ' Close only hides a watched form and leaves it undisposed, yet Application.Exit is not
        ' cancelled and disposes it.
        child.Close()
        Assert.False(child.Visible)
        Assert.False(child.IsDisposed)
        child.Show()
        Dim exiting As New System.ComponentModel.CancelEventArgs
        Application.Exit(exiting)
        Assert.False(exiting.Cancel)
        Assert.True(child.IsDisposed)
    End Sub
End Class
