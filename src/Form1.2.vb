' Builds the form through designer initialization and, on disposal, releases its components before
' the base form's resources.
Imports System.Management
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的

    Dim caijiymsj As String = "空值"
    Dim hymbl As String = ""
    Dim caijiymshu As Integer = 0
    Dim xiazaizhi As Integer = 0
    Dim TotalBytes As Long = 0
    Dim bian As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal and only when the container
            ' exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so base cleanup happens even if component disposal throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
