' Declares the controls of the line-arranger window and two pieces of form-level state, and frees
' the form's components when the form is disposed. The controls are twenty combo boxes, twenty
' scatter plots on one National Instruments scatter graph with three XY cursors, an instructions
' box, preview, cancel and done buttons, and a preview timer. Each control field is declared
' WithEvents, so handlers in the class can bind to it with Handles clauses. The constructor calls
' InitializeComponent before doing anything else.
Option Explicit On

Imports System.IO.File
Imports System.Math
Imports System.Windows.Forms.MessageBox


Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLineArranger
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The combo fields are numbered 0 to 19, twenty in all, with number 10 declared separately at
    ''' the end. The plot fields are numbered 1 to 20.
    ''' </summary>
    Friend WithEvents cboCustomDiv19 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCustomDiv18 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCustomDiv17 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCustomDiv16 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCustomDiv15 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCustomDiv14 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCustomDiv13 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCustomDiv12 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCustomDiv11 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCustomDiv9 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCustomDiv8 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCustomDiv7 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCustomDiv6 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCustomDiv5 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCustomDiv4 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCustomDiv3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCustomDiv2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCustomDiv1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboCustomDiv0 As System.Windows.Forms.ComboBox
    Friend WithEvents rtfInstructions As System.Windows.Forms.RichTextBox
    Friend WithEvents cmdPreview As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdDone As System.Windows.Forms.Button
    ''' <summary>
    ''' The graph and each of its plots, axes and cursors are separate fields, so code can reach any
    ''' single plot or cursor directly.
    ''' </summary>
    Friend WithEvents ScatterGraph As NationalInstruments.UI.WindowsForms.ScatterGraph
    Friend WithEvents XyCursor1 As NationalInstruments.UI.XYCursor
    Friend WithEvents ScatterPlot1 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents XAxis2 As NationalInstruments.UI.XAxis
    Friend WithEvents YAxis1 As NationalInstruments.UI.YAxis
    Friend WithEvents XyCursor2 As NationalInstruments.UI.XYCursor
    Friend WithEvents XyCursor3 As NationalInstruments.UI.XYCursor
    Friend WithEvents ScatterPlot2 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents ScatterPlot3 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents ScatterPlot4 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents ScatterPlot5 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents ScatterPlot6 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents ScatterPlot7 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents ScatterPlot8 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents ScatterPlot9 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents ScatterPlot10 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents ScatterPlot11 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents ScatterPlot12 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents ScatterPlot13 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents ScatterPlot14 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents ScatterPlot15 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents ScatterPlot16 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents ScatterPlot17 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents ScatterPlot18 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents ScatterPlot19 As NationalInstruments.UI.ScatterPlot
    Friend WithEvents ScatterPlot20 As NationalInstruments.UI.ScatterPlot
    ''' <summary>
    ''' WithEvents lets a Tick handler bind through Handles. A Windows Forms timer raises no ticks
    ''' until it is enabled or started.
    ''' </summary>
    Friend WithEvents tmrScopePreview As System.Windows.Forms.Timer
    Friend WithEvents cboCustomDiv10 As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Dim at class level makes this field Private to the form. An upper bound of 20 gives 21
    ''' slots, indexes 0 to 20, so a zero-based index up to 19 and a one-based index up to 20 both
    ''' fit.
    ''' </summary>
    Dim strCurrentLineLabels(20) As String
    ''' <summary>
    ''' This is a class-level Integer, so it reads 0 until it is assigned.
    ''' </summary>
    Dim intCursorXDefault As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the component container throws.
        Try
            ' The container is disposed only on an explicit Dispose call, where disposing is True,
            ' and only when it exists. The finalizer path skips it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
