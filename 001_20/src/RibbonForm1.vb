' Declares the designer-managed half of a DevExpress ribbon form. The constructor builds the
' controls through InitializeComponent, and the Dispose override releases the components container
' before the base form tears down. The WithEvents fields hold the ribbon buttons, web browsers,
' labels, text box and timer, so that Handles clauses anywhere in the partial class can attach to
' them.
Imports System.Runtime.InteropServices.Marshal
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class RibbonForm1
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' touming starts at 0, while touming2 further down starts at 100.
    ''' </summary>
    Dim touming As Integer = 0
    Dim shuju As String
    Dim shuju_zuixing As String
    Dim xunlei As String
    Dim kuaiche As String

    ''' <summary>
    ''' These two strings are public and start as Nothing until some code assigns them.
    ''' </summary>
    Public dx As String
    Public wt As String

    ''' <summary>
    ''' These six counters start at 1. Their counterparts ending in 2 have no initializer, so they
    ''' default to 0.
    ''' </summary>
    Dim zxys As Integer = 1
    Dim fsys As Integer = 1
    Dim dkys As Integer = 1
    Dim tdys As Integer = 1
    Dim jsys As Integer = 1
    Dim bzys As Integer = 1

    Dim gfxw As String
    Dim zxys2 As Integer
    Dim fsys2 As Integer
    Dim dkys2 As Integer
    Dim tdys2 As Integer
    Dim jsys2 As Integer
    Dim bzys2 As Integer
    Dim dangqianfenlei As String
    Dim gfxw2 As String
    Dim jiesao As String
    Dim gg As String

    Dim pd As Integer = 0
    Dim touming2 As Integer = 100

    ''' <summary>
    ''' Every WithEvents field stays Nothing until InitializeComponent runs, so no code may touch
    ''' the controls before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False (the finalizer path), managed components are skipped. The
        ' container may also be Nothing if no component needed one.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed on both paths.
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents BarButtonItem7 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem8 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem9 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem10 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem11 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem12 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarButtonItem13 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroup10 As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents BarButtonItem5 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents BarEditItem1 As DevExpress.XtraBars.BarEditItem
    Friend WithEvents RepositoryItemHyperLinkEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemHyperLinkEdit
    Friend WithEvents BarButtonItem14 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents down As System.Windows.Forms.WebBrowser
    Friend WithEvents WebBrowser8 As System.Windows.Forms.WebBrowser
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents BarButtonItem15 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents DefaultBarAndDockingController1 As DevExpress.XtraBars.DefaultBarAndDockingController
    Friend WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Friend WithEvents WebBrowser9 As System.Windows.Forms.WebBrowser
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handlers can update these labels
    ''' directly.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

End Class
