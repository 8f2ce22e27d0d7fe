' Holds the main form's designer state: a status-bar label, Int16 command codes with ControlCMD
' tracking the current one (starting idle), and disposal of designer components.
Option Explicit On
Imports System.IO.Ports


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ToolStripStatusLabel_RunStopStatus As System.Windows.Forms.ToolStripStatusLabel

    Dim LastNodeIdx As Int16 = 0
    ''' <summary>
    ''' Command codes 0 through 8, each distinct, used as the values ControlCMD holds.
    ''' </summary>
    Public Const IsIdl As Int16 = 0
    Public Const RunFWD As Int16 = 1
    Public Const RunREV As Int16 = 2
    Public Const JogFWD As Int16 = 3
    Public Const JogREV As Int16 = 4
    Public Const StopFree As Int16 = 5
    Public Const StopRamp As Int16 = 6
    Public Const Reset As Int16 = 7
    Public Const SetCommsValue As Int16 = 8
    Public ControlCMD As Int16 = IsIdl

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is always disposed, even if disposing the components
        ' throws.
        Try
            ' Components are released only on explicit disposal, and only when the container
            ' exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
