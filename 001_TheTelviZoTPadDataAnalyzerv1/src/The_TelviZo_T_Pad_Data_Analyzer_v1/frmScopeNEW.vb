Imports FarPoint.CalcEngine.Charts
Imports NationalInstruments
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Excel
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports NationalInstruments.UI.WindowsForms

Namespace The_TelviZo_T_Pad_Data_Analyzer_v1
Partial Public Class frmScopeNEW
    Inherits System.Windows.Forms.Form


    Private Sub frmScopeNEW_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Columns 0 and 1 must exist when the form loads, or these lines throw; widths are in
        ' pixels.
        lstRTLStatistics.Columns(0).Width = 90
        lstRTLStatistics.Columns(1).Width = 80
    End Sub

    ''' <summary>
    ''' Turns a millisecond count into "hours:minutes:seconds.milliseconds" text; for example
    ''' 3723456 ms gives "01:02:03.456".
    ''' </summary>
    Private Function mSecToHMS(ByVal millSec As Double) As String

        ts = TimeSpan.FromMilliseconds(millSec)
        ' Whole hours come from TotalHours, not ts.Hours, so durations of a day or more keep
        ' counting up instead of wrapping at 24; 90000000 ms gives "25:00:00.000".
        totHrs = Math.Truncate(ts.TotalHours)

        ' "0#" pads to at least two digits but does not cut longer values, so 100 hours or more
        ' makes the hour part three or more characters wide.
        H = Format(Math.Abs(totHrs), "0#") & ":"          'time format in an 8 character String, two character for hours
        M = Format((Math.Abs(ts.Minutes)), "0#") & ":"       'time format in an 8 character String, two character spaces for minutes
        S = Format(Math.Abs(ts.Seconds), "0#") & "."         'time format in an 8 character String, two character spaces for seconds
        ' "0##" keeps three digits so 7 ms shows as ".007" and not ".7".
        mS = Format(Math.Abs(ts.Milliseconds), "0##")     'time format in an 8 character String, three character spaces for milli seconds
        HMSmS = H & M & S & mS

        Return HMSmS

    End Function

End Class
End Namespace
