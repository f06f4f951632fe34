Imports System.IO
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Edit
    Inherits System.Windows.Forms.Form

    Public originalimagetext As String
    Public imagemodtext As String
    Public NewSet As Boolean
    Public hasvalidationerror As Boolean
    Public compresseddone As Boolean
    Public myposition As Integer
    ''' <summary>
    ''' Set explicitly to 0, the same value an Integer field would hold if left unset, so each new
    ''' form starts with answerslot at 0.
    ''' </summary>
    Public answerslot As Integer = 0
    Public BassStream As Integer
    ''' <summary>
    ''' A new MemoryStream is created for each Edit instance as the object is built, so every form
    ''' starts with its own empty stream rather than Nothing.
    ''' </summary>
    Public stream As MemoryStream = New MemoryStream()
    ''' <summary>
    ''' GCHandle is a structure, so this field holds a default handle whose IsAllocated is False
    ''' until a handle is allocated and stored in it.
    ''' </summary>
    Private _hGCFile As GCHandle
    Private _hGCFileOther As GCHandle
    Public cancelit As Boolean

    ''' <summary>
    ''' InitializeComponent creates the designer controls declared below. Until it runs those
    ''' WithEvents fields are Nothing, so any code that touches them must come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if disposing the component container
        ' throws, so the base form's own cleanup is never skipped.
        Try
            ' The container is disposed only on an explicit Dispose call, when disposing is True.
            ' During finalization other managed objects may already have been collected, so they
            ' are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are declared WithEvents, any handler written with Handles on them is
    ''' attached again whenever a new control is assigned to the field.
    ''' </summary>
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
