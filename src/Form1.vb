' Holds the main window's shared state: raw device fields for transfer sizes, status and a
' connection timer count, plus public ClassDrawMap fields for ignition, pulse-valve and solenoid
' settings. Designer-declared input controls for start retard, minimum start rpm and revolutions
' without ignition sit in the generated region.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form1
    Inherits System.Windows.Forms.Form
    Dim memoryImage As Bitmap
    Dim data As UInt32
    Dim bW As UInt32
    Dim rxSize As UInt32
    Dim txSize As UInt32
    Dim ftStatus As Byte
    Dim ConnectTimerCnt As Byte                 ' Timer for device reading
    Public CalibrateGear As Byte
    '*************************************ignition maps****************************
    ' IGNITION MAPS
    Public Const NrOfIgnControls As Integer = 12
    ''' <summary>
    ''' With the next three lines these make twelve ignition maps, matching NrOfIgnControls: sets 1
    ''' and 2 each pair an Rpm map with an Angle map for Tps levels 1 to 3.
    ''' </summary>
    Public Ign1Tps3Rpm, Ign1Tps2Rpm, Ign1Tps1Rpm As ClassDrawMap
    Public Ign1Tps3Angle, Ign1Tps2Angle, Ign1Tps1Angle As ClassDrawMap
    Public Ign2Tps3Rpm, Ign2Tps2Rpm, Ign2Tps1Rpm As ClassDrawMap
    Public Ign2Tps3Angle, Ign2Tps2Angle, Ign2Tps1Angle As ClassDrawMap
    '*************************************pulse valve maps****************************
    ' PULSE MAPS
    Public Const NrOfPvControls As Integer = 8
    ''' <summary>
    ''' Each of the five pulse-valve sets pairs an Rpm map with an Angle map.
    ''' </summary>
    Public Pv1Rpm, Pv1Angle As ClassDrawMap
    Public Pv2Rpm, Pv2Angle As ClassDrawMap
    Public Pv3Rpm, Pv3Angle As ClassDrawMap
    Public Pv4Rpm, Pv4Angle As ClassDrawMap
    Public Pv5Rpm, Pv5Angle As ClassDrawMap
    '*************************************solenoid maps****************************
    ' SOLENOID OUTPUTS
    Public Const NrOfSolControls As Integer = 8
    ''' <summary>
    ''' Each Tps level pairs an Rpm map with a Pw map.
    ''' </summary>
    Public SolTps3Rpm, SolTps3Pw As ClassDrawMap
    Public SolTps2Rpm, SolTps2Pw As ClassDrawMap
    Public SolTps1Rpm, SolTps1Pw As ClassDrawMap
#Region " Windows Form Designer generated code "

    Private components As System.ComponentModel.IContainer
    'TEST
    'MISC
    'SOLENOID OUTPUT
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' WithEvents lets handlers attach to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents StartRetard As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MinStartRpm As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents RevWithoutIgn As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
#End Region

End Class
