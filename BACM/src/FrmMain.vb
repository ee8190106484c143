' Declares part of the main window class: menu items, a separator and a status label exposed
' WithEvents, a few private state fields, a constructor that zeroes the click counter before
' building the controls, and the Dispose override that releases the component container before the
' base form.
Imports System.ComponentModel
Imports System.Threading
Imports System.Drawing.Printing
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are declared WithEvents, methods in other parts of the partial class
    ''' can attach to their events with Handles clauses.
    ''' </summary>
    Friend WithEvents BACM2440ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BACM2440ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BACM2440ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PDC2420AToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PDC2420AToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 是否加密通讯ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 加密ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 不加密ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel

#Region "Variables"
    ''' <summary>
    ''' Shared, so one value is held by every FrmMain instance rather than one per form.
    ''' </summary>
    Private Shared times As Integer
    Private KeyName As String
    Private AdjustNode As TreeNode
    Private m_ChildFormNumber As Integer
    ''' <summary>
    ''' UShort, so the count can only hold values from 0 to 65535.
    ''' </summary>
    Private clickcount As UShort
#End Region

    Public Sub New()
        MyBase.New()
        ' Set before InitializeComponent, so the counter already reads zero if any control built
        ' there raises an event.
        Me.clickcount = 0US
        Me.InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False, managed components are left alone and only the base cleanup
            ' runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Inside Finally, so the base form is still disposed even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
