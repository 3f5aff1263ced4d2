Option Explicit On
Option Infer Off
Imports System.Windows.Forms, System.ComponentModel
Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run before any control field is used. Assigning each WithEvents
    ''' field there is what attaches the Handles clauses, so a control assigned any other way raises
    ''' no events here.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' The layout is designed for the system font of AutoScaleBaseSize (5, 12). Under Mono another
        ' default font would rescale the form and push the right-anchored controls out of their pages.
        AutoScaleMode = AutoScaleMode.None
    End Sub

    ''' <summary>
    ''' Managed resources are released only when disposing is True; on the finalizer path, other
    ''' managed objects may already be finalized and must not be touched.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' The container can be Nothing when no component was created with it, so it is checked
            ' before use.
            If components IsNot Nothing Then components.Dispose()
        End If
        ' This runs outside the If so the base form cleans up on both paths. It must come last,
        ' after this class has released its own resources.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Components created with this container are disposed with the form through Dispose.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Being WithEvents, the worker's handlers are attached when the field is assigned. Replacing
    ''' the instance moves the handlers to the new object and detaches them from the old one.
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

    ''' <summary>
    ''' These coordinates start at 0 until first assigned.
    ''' </summary>
    Private _MLoc1X As Integer
    Private _MLoc1Y As Integer
    Private _MLoc2X As Integer
    Private _MLoc2Y As Integer
    Private _MLoc3X As Integer
    Private _MLoc3Y As Integer
    ''' <summary>
    ''' Boolean fields start as False, so every flag here is off until code sets it.
    ''' </summary>
    Private _InColPick As Boolean
    Private _Move1 As Boolean
    Private _Move2 As Boolean
    Private _Move3 As Boolean
    Private _LVMaked As Boolean

    ''' <summary>
    ''' String fields start as Nothing. VB's = operator treats Nothing and "" as equal, but calling
    ''' a member such as Length on Nothing throws.
    ''' </summary>
    Private _PrvFile1 As String
    Private _PrvFile2 As String
    ''' <summary>
    ''' An unassigned array is Nothing, not an empty array, so it has no length to read until
    ''' something is assigned.
    ''' </summary>
    Private _Files() As String
    Private _SelFile As String
    Private _PrvDir1 As String
    Private _PrvDir2 As String
    Private _PrvDir As String
    Private _CallUD As NumericUpDown
    ''' <summary>
    ''' Point is a structure, so it starts at (0, 0), and assigning it copies the value instead of
    ''' sharing it.
    ''' </summary>
    Private _LocPnt As Point
End Class
