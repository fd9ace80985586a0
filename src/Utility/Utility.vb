Namespace Utility

    ''' <summary>
    ''' Shows the wait cursor for the life of a Using block.
    ''' </summary>
    Public Class WaitCursor
        Implements IDisposable

        Public Sub New()
            Cursor.Current = Cursors.WaitCursor
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Cursor.Current = Cursors.Default
        End Sub
    End Class

    Public Class Null
        ''' <summary>
        ''' The "no date": a Date that was never set.
        ''' </summary>
        Public Shared ReadOnly NullDate As Date = Nothing
    End Class

End Namespace
