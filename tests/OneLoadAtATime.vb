Imports System.Threading

''' <summary>
''' Mono's PictureBox loads every ImageLocation on one WebClient of its own, which refuses a second
''' load while the first still runs; Windows Forms loads at paint time. This context holds each new
''' load back until the one before it has finished, so that one click can set a tile's picture
''' twice, as it can on Windows. A load starts two operations: the WebClient's and its download.
''' </summary>
Friend Class OneLoadAtATime
    Inherits SynchronizationContext

    Private ReadOnly frei As New SemaphoreSlim(2)
    Private ReadOnly vorher As SynchronizationContext = Current

    Public Overrides Sub OperationStarted()
        frei.Wait(5000)
    End Sub

    Public Overrides Sub OperationCompleted()
        frei.Release()
    End Sub

    Public Overrides Sub Post(d As SendOrPostCallback, state As Object)
        vorher.Post(d, state)
    End Sub

End Class
