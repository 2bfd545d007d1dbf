''' <summary>
''' Waits a number of milliseconds while keeping the interface responsive.
''' </summary>
Module mdlWaitTime
    Public Sleeping As Boolean

    Public Sub sWaitTime(ByVal st As Long)
        Dim t As Long
        t = Environment.TickCount '現在の時間を取得

        Sleeping = True
        ' Masking to 32 bits keeps the elapsed time right when the tick counter wraps.
        While (((Environment.TickCount - t) And &HFFFFFFFFL) < st) 'stの時間が経過するまで繰り返す
            'CPUを解放しないとWindowsが重くなる可能性がある
            'GUIの更新を止めない
            System.Windows.Forms.Application.DoEvents()
            'スリープ状態
            System.Threading.Thread.Sleep(10)
        End While
        Sleeping = False
    End Sub
End Module
