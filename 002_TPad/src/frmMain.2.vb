' Holds form-level state for frmMain, mostly Boolean flags, a trial count, a string array for
' timing data and counters for serial buffer handling, plus a constructor that builds the form's
' controls.
Option Explicit On
Imports System.IO.Ports
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports NationalInstruments.UI
Imports NationalInstruments
Imports NationalInstruments.UI.WindowsForms

Partial Public Class frmMain
    Dim booSettingThresholds As Boolean = False ' Added to help application to search for the 1st threshold value
    Dim intTitleBarHeight = 20

    Dim booSTOP As Boolean = False
    Private intTotalNumberOfTrials As Integer = 1           'set at 1 instead of 0
    Dim booTPadDataAnalyzed As Boolean = False
    Dim booKeyboardHIDPreview As Boolean = False
    ''''''''''''''''''''''''''''''''''''''''''' added  2017-06-19 ''''''''''''''''''''''''''''''''''''''''''''
    Dim strTimingTestData(10001) As String
    Dim booAutoTest As Boolean = False

    ''''''' added 2018-8-9 '''''''''''''''''''''''''''''''''
    Dim booProcessSerialInterrupt = True

    ''''' For serial buffer loading and processing '''''
    Dim lngPreviousSerialBufferLength As Long = 0
    Dim lngCurrentSerialBufferLength As Long = 0
    Dim intCurrentSerialBufferLengthToProcess As Integer = 0
    Dim intCurrentSerialBufferProcessingPositon As Integer = 0
    Dim dblRoundTripTimeInMs As Double = 0
    Dim intNoOfXiDReturnsInBuffer As Integer = 0
    Dim intSerialBufferByteCounter As Integer = 0
    Dim intBufferCallbackEventCounter As Integer = 0

    ''' <summary>
    ''' InitializeComponent comes from the designer part of this partial class and creates the
    ''' controls, so any setup added here that touches controls must follow it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
