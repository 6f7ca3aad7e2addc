' Stands in for Windows' System Information (msinfo32.exe), which About's System Info button starts and which
' this machine lacks: one window listing this machine's operating system, machine name, processor count, memory
' (from /proc/meminfo) and runtime version.

Module msinfo32
    Sub Main()
        Dim lst As New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True}
        lst.Columns.Add("Item", 200)
        lst.Columns.Add("Value", 640)
        Dim mono As Type = Type.GetType("Mono.Runtime")
        Dim items As New List(Of String()) From {
            New String() {"OS Name", Environment.OSVersion.VersionString},
            New String() {"System Name", Environment.MachineName},
            New String() {"Processors", Environment.ProcessorCount.ToString()},
            New String() {"Runtime Version", Environment.Version.ToString() &
                If(mono Is Nothing, "", " (Mono " & mono.GetMethod("GetDisplayName", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, Nothing) & ")")}}
        If IO.File.Exists("/proc/meminfo") Then
            For Each line In IO.File.ReadAllLines("/proc/meminfo")
                If line.StartsWith("MemTotal:") Then items.Insert(3, {"Total Physical Memory", line.Substring(9).Trim()})
                If line.StartsWith("MemAvailable:") Then items.Insert(4, {"Available Physical Memory", line.Substring(13).Trim()})
            Next
        End If
        For Each it In items
            lst.Items.Add(New ListViewItem(it))
        Next
        Dim frm As New Form With {.Text = "System Information", .Width = 860, .Height = 260}
        frm.Controls.Add(lst)
        Application.Run(frm)
    End Sub
End Module
