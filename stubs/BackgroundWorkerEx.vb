' Stand-in for TeamAgile's BackgroundWorkerEx: a BackgroundWorker that waits
' DelayAfterReportProgressMillisec after each ReportProgress.
Imports System.ComponentModel

Namespace BackgroundWorkerEx.TeamAgile.Threading
    Public Class BackgroundWorkerEx
        Inherits BackgroundWorker

        Public Property DelayAfterReportProgressMillisec As Integer

        Public Sub New()
            WorkerReportsProgress = True
            WorkerSupportsCancellation = True
        End Sub

        Public Shadows Sub ReportProgress(ByVal percentProgress As Integer)
            ReportProgress(percentProgress, Nothing)
        End Sub

        Public Shadows Sub ReportProgress(ByVal percentProgress As Integer, ByVal userState As Object)
            MyBase.ReportProgress(percentProgress, userState)
            If DelayAfterReportProgressMillisec > 0 Then System.Threading.Thread.Sleep(DelayAfterReportProgressMillisec)
        End Sub
    End Class
End Namespace
