' Declares part of a Windows Forms form: its controls, a worker thread field, an integer, two
' Win32 message constants, and byte-count and progress fields. None of the fields is set here, so
' each starts at its type's default: Nothing, 0 or 0L.
Option Explicit On
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with a Handles clause on these controls receive their events, and
    ''' reassigning a field moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents wei2 As System.Windows.Forms.RadioButton
    Friend WithEvents wei3 As System.Windows.Forms.RadioButton
    Friend WithEvents wei4 As System.Windows.Forms.RadioButton
    Friend WithEvents wei5 As System.Windows.Forms.RadioButton
    Friend WithEvents wei6 As System.Windows.Forms.RadioButton
    Friend WithEvents wei1 As System.Windows.Forms.RadioButton
    Friend WithEvents yi8 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handlers may touch controls
    ''' directly.
    ''' </summary>
    Friend WithEvents Timer7 As System.Windows.Forms.Timer
    Friend WithEvents zuoxiaobiao4 As System.Windows.Forms.PictureBox
    Friend WithEvents zuogw As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents ListView3 As System.Windows.Forms.ListView
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents xialbdfl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xialbdsl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label63 As System.Windows.Forms.Label

    ''' <summary>
    ''' Code running on this thread must not touch the form's controls directly; it must marshal to
    ''' the UI thread, for example with Invoke.
    ''' </summary>
    Dim runThread As Thread '声明一个线程

    Dim fuwuqishu As Integer
    ''' <summary>
    ''' In Win32, &amp;HA1 is the non-client left-button-down message and HTCAPTION is the title-bar
    ''' hit-test code; sending that pair lets a window be dragged from anywhere.
    ''' </summary>
    Private Const WM_NCLBUTTONDOWN As Integer = &HA1
    Private Const HTCAPTION As Integer = 2

    ''' <summary>
    ''' Long keeps byte counts past Integer's 2,147,483,647 limit from overflowing.
    ''' </summary>
    Private LastReceiveBytes As Long
    Private ReceiveBytes As Long
    Private Progress As Integer

End Class
