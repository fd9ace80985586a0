Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports VivoWriter.Components

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test starts on a fresh Data.sdf and a blog server stand-in on a free loopback port.
''' </summary>
Public MustInherit Class Fixture
    Implements IDisposable

    Protected ReadOnly Server As BlogServer.MetaweblogServer
    Private ReadOnly forms As New List(Of Form)
    Private ReadOnly timers As New List(Of Timer)

    Protected Sub New()
        File.Delete(Path.Combine(Path.GetDirectoryName(GetType(frmMain).Assembly.Location), "Data.sdf"))
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Server = New BlogServer.MetaweblogServer(port, "7", "Test Blog", "jdoe", "secret", {"News (ID:12)", "Tech"})
        Server.Start()
        WorkOffLine = False
    End Sub

    ''' <summary>
    ''' Stores an account for the stand-in and opens it, as frmMain.ShowBlog does.
    ''' </summary>
    Protected Function OpenAccount(Optional ByVal password As String = "secret") As Integer
        Dim id = New UserBlog().Insert("7", "Test Blog", Server.Url, "jdoe", password, "0", "1")
        Assert.True(ConnectToBlog(id))
        Return id
    End Function

    Protected Function Shown(Of T As {Form, New})(Optional ByVal form As T = Nothing) As T
        If form Is Nothing Then form = New T
        forms.Add(form)
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>
    ''' Answers each connection-error dialog in turn from a timer in its modal loop, and closes one
    ''' still open after its answer or past the last, so a fault fails the test instead of blocking
    ''' it. Returns the messages of the dialogs seen.
    ''' </summary>
    Protected Function Answering(ByVal ParamArray answers As DialogResult()) As List(Of String)
        Dim seen As New List(Of String)
        Dim last As frmConnectionError = Nothing
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   Dim dialog = Application.OpenForms.OfType(Of frmConnectionError)().FirstOrDefault()
                                   If dialog Is Nothing Then Return
                                   If dialog Is last Then dialog.Close() : Return
                                   last = dialog
                                   seen.Add(dialog.lblErrorMessage.Text)
                                   If seen.Count > answers.Length Then dialog.Close() : Return
                                   Select Case answers(seen.Count - 1)
                                       Case DialogResult.OK : Raise(dialog.cmdOK, "OnClick", EventArgs.Empty)
                                       Case DialogResult.Retry : Raise(dialog.cmdRetry, "OnClick", EventArgs.Empty)
                                       Case DialogResult.Ignore : Raise(dialog.lnkWorkOffline, "OnClick", EventArgs.Empty)
                                       Case Else : Raise(dialog.cmdCancel, "OnClick", EventArgs.Empty)
                                   End Select
                               End Sub
        timers.Add(timer)
        timer.Start()
        Return seen
    End Function

    Protected Shared Sub Raise(ByVal control As Control, ByVal method As String, ByVal ParamArray args As Object())
        GetType(Control).GetMethod(method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(control, args)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each timer In timers
            timer.Dispose()
        Next
        For Each form In forms
            form.Dispose()
        Next
        Server.Stop()
    End Sub
End Class
