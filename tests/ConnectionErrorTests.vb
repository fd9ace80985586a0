''' <summary>
''' Drives the connection-error dialog without a modal loop: raising the link's protected OnClick by
''' reflection shows the detail box and switches the link text, and an Escape WM_KEYDOWN (&amp;H100)
''' passed to the OK button's WndProc must leave the dialog's result at Cancel.
''' </summary>
Public Class ConnectionErrorTests
    Inherits Fixture

    <Fact>
    Public Sub DialogShowsTheMessageTogglesTheDetailAndEscapeCancels()
        Dim dialog As New frmConnectionError
        dialog.ErrorMessage = "Unable to connect to your blog."
        dialog.ErrorDetail = "Invalid user name or password."
        Shown(dialog)
        Assert.Equal("Unable to connect to your blog.", dialog.lblErrorMessage.Text)
        Assert.False(dialog.txtError.Visible)
        Assert.Equal("Show error detail", dialog.lnkDetail.Text)
        Raise(dialog.lnkDetail, "OnClick", EventArgs.Empty)
        Assert.True(dialog.txtError.Visible)
        Assert.Equal("Invalid user name or password.", dialog.txtError.Text)
        Assert.Equal("Hide error detail", dialog.lnkDetail.Text)

        Dim escape = Message.Create(dialog.cmdOK.Handle, &H100, New IntPtr(Keys.Escape), IntPtr.Zero)
        Raise(dialog.cmdOK, "WndProc", escape)
        Assert.Equal(DialogResult.Cancel, dialog.DialogResult)
    End Sub
End Class
