' Holds the controls and public fields of a Windows Forms window; the constructor builds the
' controls first, and Dispose releases the component container before the base form cleans itself
' up.
Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form9
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind these controls' events, and rebinds them whenever a
    ''' field is assigned a new control.
    ''' </summary>
    Friend WithEvents Label9 As Label
    Friend WithEvents ToolStripButton29 As ToolStripButton
    Friend WithEvents ListBox1 As ListBox
    Friend WithEvents Label10 As Label
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents ToolStripButton32 As ToolStripButton
    Friend WithEvents ToolStripButton33 As ToolStripButton
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents ToolStripButton12 As ToolStripButton
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents ToolStripButton4 As ToolStripButton
    Friend WithEvents ToolStripButton8 As ToolStripButton
    Friend WithEvents ToolStripButton20 As ToolStripButton
    Friend WithEvents Label14 As Label
    Friend WithEvents ToolStripButton26 As ToolStripButton
    Friend WithEvents Label15 As Label
    Friend WithEvents ToolStripButton28 As ToolStripButton
    Friend WithEvents Label16 As Label

    ''' <summary>
    ''' These strings stay Nothing until other code assigns them.
    ''' </summary>
    Public EstrattoSelezione As String
    Public EstrattoNomePuro As String
    ''' <summary>
    ''' -1 matches what a ListBox reports as SelectedIndex when no item is selected.
    ''' </summary>
    Public Selezione As Integer = -1

    ''' <summary>
    ''' InitializeComponent must run before any code touches the control fields, or they are still
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' disposing is False during finalization, so the managed container is released only on
            ' an explicit Dispose.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The Finally block runs the base cleanup even if disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
