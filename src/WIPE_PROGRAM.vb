' Holds part of a Windows Forms window: the controls it declares (a tab control with nine pages,
' panels, labels, link labels, buttons, a checkbox, a text box and a file dialog), form-level
' state fields, and a binding to the Win32 LockWindowUpdate call. The constructor builds the form
' through InitializeComponent, and Dispose releases the shared component container before the base
' form tears down.
Imports System.Data.SqlTypes
Imports System.ComponentModel
Imports System.Management
Imports System.Security.Cryptography
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class WIPE_PROGRAM
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach to these controls, and assigning a new object to a
    ''' field moves those handlers to it.
    ''' </summary>
    Friend WithEvents OpenFileDialog3 As OpenFileDialog
    Friend WithEvents Label29 As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents LinkLabel10 As LinkLabel
    Friend WithEvents Label30 As Label
    Friend WithEvents Button14 As Button
    Friend WithEvents Button17 As Button
    Friend WithEvents solutionsProblems As Panel
    Friend WithEvents Button19 As Button
    Friend WithEvents Label32 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents LinkLabel8 As LinkLabel
    Friend WithEvents Label33 As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents TabPage6 As TabPage
    Friend WithEvents TabPage7 As TabPage
    Friend WithEvents TabPage8 As TabPage
    Friend WithEvents TabPage9 As TabPage
    Friend WithEvents Label4 As Label
    Friend WithEvents Label36 As Label
    Friend WithEvents CheckBox16 As CheckBox

    Dim curPanel As Panel
    Dim curPrefsPanel As Panel = Nothing
    Dim newProgramsSection1 As Boolean
    Dim newProgramsSection2 As Boolean
    Dim newProgramsItemHelper As Integer = -1
    Dim generalTracksPreviewGroupID As Long
    ''' <summary>
    ''' An upper bound of 0 gives each of these arrays one element that is Nothing, so they start
    ''' non-empty.
    ''' </summary>
    Dim allCalcLabelsInMegaList(0) As String
    Dim allCalcLabelsInMegaListHELPER(0) As String
    Dim cleaningGroupId As Long
    Dim effectedPlugins(0) As String
    Dim CandTOFFlinkName As String = "Clean and Turn Off"
    Dim ignoreMouseMove As Long
    Dim lineColorInMegaList As Color = Color.LightGray
    Dim checkbox15helper As Boolean

    ''' <summary>
    ''' LockWindowUpdate stops redrawing of the given window until it is called again with
    ''' IntPtr.Zero. Only one window can be locked at a time.
    ''' </summary>
    Private Declare Function LockWindowUpdate Lib "user32.dll" (ByVal hWndLock As IntPtr) As Boolean

    ''' <summary>
    ''' The control fields stay Nothing until InitializeComponent assigns them, so no code may touch
    ''' them before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are released only on an explicit Dispose, where disposing is True, and
            ' only when the container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
