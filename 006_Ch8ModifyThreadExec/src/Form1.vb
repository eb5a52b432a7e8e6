' Endlessly appends a status line to the list box once a second, locking the list box for each
' addition.
Partial Public Class Form1

#Region " Thread Execution Code "

    Public Sub RunThread()
        While True
            'lock the ListBox
            SyncLock (ListBox1)
                ListBox1.Items.Add("The thread is executing")
            End SyncLock
            ' Sleeping after the lock is released keeps the lock free during the wait.
            System.Threading.Thread.Sleep(1000)
        End While
    End Sub
#End Region

End Class
