Imports System.Collections.Concurrent
Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Xunit

''' <summary>What the tests share: the programs' start, one UI thread, waiting while the UI runs, the T-Pad stand-in.</summary>
Public Module Support
    Private ReadOnly work As New BlockingCollection(Of Action)
    Private uiThread As Thread

    ''' <summary>Runs the action on the one thread that owns every form of the tests, and waits for it.</summary>
    Public Sub OnUi(ByVal action As Action)
        If uiThread Is Nothing Then
            uiThread = New Thread(Sub()
                                      For Each a As Action In work.GetConsumingEnumerable()
                                          a()
                                      Next
                                  End Sub)
            uiThread.IsBackground = True
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.Start()
        End If
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim()
            work.Add(Sub()
                         Try
                             action()
                         Catch ex As Exception
                             failure = ex
                         End Try
                         done.Set()
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>Starts a program the way its application framework does (MyApplication.OnCreateMainForm) and shows its main form.</summary>
    Public Function MainFormOf(ByVal program As Assembly) As Form
        Dim appType As Type = program.GetTypes().First(Function(t) t.FullName.EndsWith("My.MyApplication"))
        Dim app As Object = Activator.CreateInstance(appType, True)
        appType.GetMethod("OnCreateMainForm", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(app, Nothing)
        Dim frm As Form = CType(appType.GetProperty("MainForm", BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(app), Form)
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>Lets the UI run (call on the UI thread) until the condition holds; False after the timeout.</summary>
    Public Function WaitFor(ByVal condition As Func(Of Boolean), Optional ByVal timeoutMs As Integer = 5000) As Boolean
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Do
            Application.DoEvents()
            If condition() Then Return True
            Thread.Sleep(5)
        Loop While sw.ElapsedMilliseconds < timeoutMs
        Return False
    End Function

    ''' <summary>A form's default instance (what the program's own code calls frmX), from My.Forms of the program that holds it.</summary>
    Public Function DefaultOf(Of T As Form)() As T
        Dim myProject As Type = GetType(T).Assembly.GetTypes().First(Function(x) x.FullName.EndsWith("My.MyProject"))
        Dim forms As Object = myProject.GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Nothing)
        Return CType(forms.GetType().GetProperty(GetType(T).Name).GetValue(forms), T)
    End Function

    Public ReadOnly Property BuildFolder As String
        Get
            Return Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ".."))
        End Get
    End Property
End Module

''' <summary>The virtual serial cable (socat) and the T-Pad stand-in on its device end;
''' Type sends it an input line as a person would type it.</summary>
Public Class Device
    Implements IDisposable

    Private ReadOnly cable As Process
    Private ReadOnly stand As Process
    Public ReadOnly Output As New ConcurrentQueue(Of String)
    ' The program end is /dev/ttyUSB<n> (n from TPAD_PORT_NO, default 0), the device end /dev/ttyTPAD<n>.
    Public ReadOnly Port As String = "/dev/ttyUSB" & If(Environment.GetEnvironmentVariable("TPAD_PORT_NO"), "0")
    Private ReadOnly DevicePort As String = Port.Replace("USB", "TPAD")

    Public Sub New()
        cable = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=" & Port & " pty,raw,echo=0,link=" & DevicePort) With {.UseShellExecute = False})
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Do Until (File.Exists(Port) AndAlso File.Exists(DevicePort)) OrElse sw.ElapsedMilliseconds > 5000
            Thread.Sleep(20)
        Loop
        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(BuildFolder, "TPadDevice.exe") & """ " & DevicePort) With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True}
        stand = Process.Start(psi)
        AddHandler stand.OutputDataReceived, Sub(s, e) If e.Data IsNot Nothing Then Output.Enqueue(e.Data)
        stand.BeginOutputReadLine()
        sw.Restart()
        Do Until Output.Count > 0 OrElse sw.ElapsedMilliseconds > 10000
            Thread.Sleep(20)
        Loop
    End Sub

    Public Sub Type(ByVal line As String)
        stand.StandardInput.WriteLine(line)
        stand.StandardInput.Flush()
        Thread.Sleep(50)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each p As Process In {stand, cable}
            Try
                If Not p.HasExited Then p.Kill()
                p.WaitForExit(2000)
            Catch
            End Try
        Next
    End Sub
End Class

<CollectionDefinition("Device")>
Public Class DeviceCollection
    Implements ICollectionFixture(Of Device)
End Class

''' <summary>Answers the modal windows that open while it lives: a file dialog gets the next name typed
''' into its file name box and its Open/Save button pressed; any other modal window (a message, About) is
''' closed and its title kept in Closed.</summary>
Public Class ModalAnswers
    Implements IDisposable
    Private ReadOnly names As New Queue(Of String)
    Public ReadOnly Closed As New List(Of String)
    Private WithEvents tmr As New System.Windows.Forms.Timer With {.Interval = 100}

    Public Sub New(ParamArray fileNames() As String)
        For Each n As String In fileNames
            names.Enqueue(n)
        Next
        tmr.Start()
    End Sub

    Private Shared Function All(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control)().SelectMany(Function(k) {k}.Concat(All(k)))
    End Function

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmr.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Modal Then Continue For
            Dim box As ComboBox = All(f).OfType(Of ComboBox)().FirstOrDefault(Function(b) b.GetType() Is GetType(ComboBox) AndAlso b.DropDownStyle = ComboBoxStyle.DropDown)
            Dim ok As Button = All(f).OfType(Of Button)().FirstOrDefault(Function(b) b.Text = "Open" OrElse b.Text = "Save")
            If box IsNot Nothing AndAlso ok IsNot Nothing AndAlso names.Count > 0 Then
                box.Text = names.Dequeue()
                ok.PerformClick()
            Else
                Closed.Add(f.Text)
                f.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tmr.Stop()
        tmr.Dispose()
    End Sub
End Class
