Imports System.IO
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Edit
    Inherits System.Windows.Forms.Form

    Public tempimagetext As String
    Public imagemodtext As String
    Public NewSet As Boolean
    Public hasvalidationerror As Boolean
    Public compresseddone As Boolean
    Public myposition As Integer
    Public answerRAND As Integer = 0
    Public BassStream As Integer
    ''' <summary>
    ''' Field initializers run before the constructor body, so this stream already exists before
    ''' InitializeComponent runs and before any control event can fire.
    ''' </summary>
    Public stream As MemoryStream = New MemoryStream()
    ''' <summary>
    ''' A GCHandle left at its default value is not allocated, and calling Free on it throws
    ''' InvalidOperationException, so check IsAllocated before freeing. An allocated handle keeps
    ''' its target alive, and a pinned one also keeps it from moving, until Free is called.
    ''' </summary>
    Private _hGCFile As GCHandle
    Private _hGCFileOther As GCHandle
    Public cancelit As Boolean

    ''' <summary>
    ''' Every WithEvents control field stays Nothing until InitializeComponent runs, so no code in
    ''' the constructor may touch a control before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form still releases its window handle and child controls
        ' even if disposing the component container throws.
        Try
            ' When disposing is False the call comes from the finalizer, and other managed objects
            ' may already be finalized, so the container is only disposed on an explicit Dispose.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents q3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents answer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents explain As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clip As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents seq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EMailSetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MoveTextToAnswer1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveTextToAnswer2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveTextToAnswer3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MoveTextToExplainToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip5 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip4 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip3 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip6 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripMenuItem
End Class
