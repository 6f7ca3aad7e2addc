' Stands in for the one SerialPort member Mono lacks: Mono never raises SerialPort.DataReceived
' (bytes arrive and BytesToRead counts them, but the event never fires). Start() runs one
' background thread that looks every few ms at the SerialPort fields of the open forms (VB keeps
' a WithEvents comPort in a private field _comPort) and at ports passed to Register, and for each
' open port with bytes waiting raises DataReceived through Mono's internal
' OnDataReceived(SerialDataReceivedEventArgs). Handlers run on that thread, one after another,
' as .NET raises the event on a worker thread. On .NET itself Start does nothing.
Imports System.Collections.Generic
Imports System.IO.Ports
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms

Public Module SerialEvents

    Private watcher As Thread
    Private ReadOnly extraPorts As New List(Of SerialPort)
    Private raiseMethod As MethodInfo
    Private charsArgs As SerialDataReceivedEventArgs

    Public Sub Start()
        If Type.GetType("Mono.Runtime") Is Nothing OrElse watcher IsNot Nothing Then Exit Sub

        ' Two internal overloads are named OnDataReceived; the one wanted takes the data args.
        For Each mi As MethodInfo In GetType(SerialPort).GetMethods(BindingFlags.NonPublic Or BindingFlags.Instance)
            If mi.Name = "OnDataReceived" AndAlso mi.GetParameters().Length = 1 AndAlso
               mi.GetParameters()(0).ParameterType Is GetType(SerialDataReceivedEventArgs) Then raiseMethod = mi
        Next
        charsArgs = CType(Activator.CreateInstance(GetType(SerialDataReceivedEventArgs), BindingFlags.NonPublic Or BindingFlags.Instance,
                                                   Nothing, New Object() {SerialData.Chars}, Nothing), SerialDataReceivedEventArgs)

        watcher = New Thread(AddressOf Watch)
        watcher.IsBackground = True
        watcher.Name = "SerialEvents"
        watcher.Start()
    End Sub

    ''' <summary>A port not held in a field of an open form (for example a module's port).</summary>
    Public Sub Register(ByVal port As SerialPort)
        SyncLock extraPorts
            If Not extraPorts.Contains(port) Then extraPorts.Add(port)
        End SyncLock
    End Sub

    Private Sub Watch()
        Do
            For Each port As SerialPort In CurrentPorts()
                Try
                    If port.IsOpen AndAlso port.BytesToRead > 0 Then raiseMethod.Invoke(port, New Object() {charsArgs})
                Catch
                    ' A handler's fault (or a port closed meanwhile) must not stop the watcher.
                End Try
            Next
            Thread.Sleep(3)
        Loop
    End Sub

    Private Function CurrentPorts() As List(Of SerialPort)
        Dim ports As New List(Of SerialPort)
        SyncLock extraPorts
            ports.AddRange(extraPorts)
        End SyncLock

        Dim forms As New List(Of Form)
        Try
            For Each f As Form In Application.OpenForms
                forms.Add(f)
            Next
        Catch
            ' The collection changed while it was copied; the next round sees it.
        End Try

        For Each f As Form In forms
            Dim t As Type = f.GetType()
            Do While t IsNot Nothing AndAlso t IsNot GetType(Form)
                For Each fi As FieldInfo In t.GetFields(BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
                    If GetType(SerialPort).IsAssignableFrom(fi.FieldType) Then
                        Dim port As SerialPort = TryCast(fi.GetValue(f), SerialPort)
                        If port IsNot Nothing AndAlso Not ports.Contains(port) Then ports.Add(port)
                    End If
                Next
                t = t.BaseType
            Loop
        Next
        Return ports
    End Function

End Module
