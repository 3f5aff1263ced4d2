Option Explicit On
Option Infer Off
Imports System.Windows.Forms, System.ComponentModel
Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent runs first, so the scale mode set after it replaces whatever mode that
    ''' call assigned.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' The layout is designed for the system font of AutoScaleBaseSize (5, 12). Under Mono another
        ' default font would rescale the form and push the right-anchored controls out of their pages.
        AutoScaleMode = AutoScaleMode.None
    End Sub

    ''' <summary>
    ''' The disposing flag is True only on an explicit Dispose call; on the finalizer path managed
    ''' components are left alone, and the base class is disposed on both paths.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' The container stays Nothing when no component was registered in it, so it is checked
            ' first.
            If components IsNot Nothing Then components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets handlers attach to this worker's events through Handles clauses.
    ''' </summary>
    Friend WithEvents _BGW_PB As BackgroundWorker
    Friend WithEvents _B_BackCol4 As Button
    Friend WithEvents _B_BoxCol As Button
    Friend WithEvents _B_EdgCol As Button
    Friend WithEvents _B_End1 As Button
    Friend WithEvents _B_End2 As Button
    Friend WithEvents _B_End3 As Button
    Friend WithEvents _B_End4 As Button
    Friend WithEvents _B_Fix As Button
    Friend WithEvents _B_FntCol1 As Button
    Friend WithEvents _B_FntCol2 As Button


    Private _Tgt As Integer
    Private _PrvTgt As Integer

    Private _MLoc1X As Integer
    Private _MLoc1Y As Integer
    Private _MLoc2X As Integer
    Private _MLoc2Y As Integer
    Private _MLoc3X As Integer
    Private _MLoc3Y As Integer
    Private _InColPick As Boolean
    Private _Move1 As Boolean
    Private _Move2 As Boolean
    Private _Move3 As Boolean
    Private _LVMaked As Boolean

    Private _PrvFile1 As String
    Private _PrvFile2 As String
    Private _Files() As String
    Private _SelFile As String
    Private _PrvDir1 As String
    Private _PrvDir2 As String
    Private _PrvDir As String
    Private _CallUD As NumericUpDown
    Private _LocPnt As Point
End Class
