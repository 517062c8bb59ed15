<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Handles clauses bind to these WithEvents fields, so assigning a different control to one of
    ''' them moves its event handlers to the new instance and detaches them from the old one.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CMDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MT4Option As System.Windows.Forms.TextBox
    Friend WithEvents OptionBtn As System.Windows.Forms.Button
    ''' <summary>
    ''' Column1 holds check box cells, while the other column fields hold text cells, so values read
    ''' through Column1 are check box values rather than text.
    ''' </summary>
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KikanGBox As System.Windows.Forms.GroupBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ファイルFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 設定OToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 終了QToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbl34 As System.Windows.Forms.Label
    Friend WithEvents SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportFolder As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Col1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents CancelBtn As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button

    ''' <summary>
    ''' These are plain public fields with no property wrapper, so any code holding the form can
    ''' read or overwrite them without validation. Each string stays Nothing until it is assigned.
    ''' </summary>
    Public MT4Folder1 As String
    Public MT4Folder2 As String
    Public MT4Folder3 As String
    Public MT4Folder4 As String

    ''' <summary>
    ''' This and the other Boolean fields below start as False, so each flag stays off until some
    ''' code sets it.
    ''' </summary>
    Public MakeSubFolder As Boolean

    Public inProcess As Boolean

    ''' <summary>
    ''' WorkPath is Nothing until it is assigned, so code that builds paths from it must allow for
    ''' that case.
    ''' </summary>
    Public WorkPath As String

    Public NewUser As Boolean

    ''' <summary>
    ''' InitializeComponent must come first. Until it runs, the control fields are still Nothing, so
    ''' any setup that touches them belongs after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even if disposing a component throws, so the
        ' form's own resources are still released.
        Try
            ' disposing is False on the finalizer path, where other managed objects may already be
            ' finalized, so components are only disposed on an explicit Dispose call. The Nothing
            ' check covers a form whose components container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing the same flag lets the base Form apply the same split between an explicit
            ' Dispose call and the finalizer path.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
