' Endlessly appends a status line to the list box once a second, locking the list box for each
' addition.
Partial Public Class Form1

    Private m_thread As Thread

    Public Sub New()
        MyBase.New()

        InitializeComponent()
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        m_thread = New Thread(AddressOf RunThread)
        m_thread.IsBackground = True
        m_thread.Start()
    End Sub

    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        btnStop_Click(sender, e)
    End Sub

    Private Sub btnPause_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPause.Click
        If Not m_thread.IsAlive Then Return
        If btnPause.Text = "Pause" Then
            m_thread.Suspend()
            btnPause.Text = "Resume"
        Else
            m_thread.Resume()
            btnPause.Text = "Pause"
        End If
    End Sub

    Private Sub btnStop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnStop.Click
        If btnPause.Text = "Resume" Then btnPause_Click(sender, e)
        m_thread.Abort()
        m_thread.Join()
    End Sub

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
