Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Public Class clsMemory

    ''' <summary>
    ''' Creating an instance forces a full garbage collection; the object holds no state.
    ''' </summary>
    Public Sub New()
        GC.Collect()
        ' Blocks until queued finalizers have run.
        GC.WaitForPendingFinalizers()
    End Sub
End Class
End Namespace
