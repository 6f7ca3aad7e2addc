' Holds the designer-side members of a Windows form: two text boxes, two spread sheet views, a
' button, a group box and two context menus, each menu with one item, plus disposal of the form's
' component container.
Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmRawData
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These are declared WithEvents so methods in this class can bind to their events with a
    ''' Handles clause.
    ''' </summary>
    Friend WithEvents txtRawData As System.Windows.Forms.TextBox
    Friend WithEvents txtRawDataTTL As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents fpRawData_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents fpRawDataTTL_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents grpStuffToDelete As System.Windows.Forms.GroupBox
    Friend WithEvents ctnFlyOutMenuRawData As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctnFlyOutMenuRawDataTTL As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Until InitializeComponent runs, these control fields stay Nothing.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False, the call comes from finalization, so only the base cleanup
            ' runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally makes the base Form disposal run even if disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
