' Stand-in for System.Diagnostics.PerformanceCounter (Windows counters; Mono has none with the
' Russian names the designer sets): "Процессор" = CPU load from /proc/stat, "Память" = committed
' memory in use from /proc/meminfo.
Imports System.IO
Imports System.Linq

Namespace Global.System.Diagnostics
    Public Class PerformanceCounter
        Implements ComponentModel.ISupportInitialize
        Public Property CategoryName As String
        Public Property CounterName As String
        Public Property InstanceName As String
        Private busy, total As Long

        Public Sub BeginInit() Implements ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ComponentModel.ISupportInitialize.EndInit
        End Sub

        ' CPU: percent busy since the previous call (the first call gives 0, as on Windows).
        Public Function NextValue() As Single
            If CategoryName = "Память" Then ' "% использования выделенной памяти": committed / (RAM + swap)
                Dim m = File.ReadAllLines("/proc/meminfo").ToDictionary(Function(l) l.Split(":"c)(0), Function(l) CDbl(l.Split(" "c, ":"c).Last(Function(x) IsNumeric(x))))
                Return CSng(Math.Min(100, 100 * m("Committed_AS") / (m("MemTotal") + m("SwapTotal"))))
            End If
            Dim v = File.ReadLines("/proc/stat").First().Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Skip(1).Take(8).Select(Function(x) CLng(x)).ToArray()
            Dim t = v.Sum(), b = t - v(3) - v(4), dt = t - total, db = b - busy, first = total = 0
            total = t : busy = b
            Return If(first Or dt <= 0, 0, CSng(100 * db / dt))
        End Function
    End Class
End Namespace
