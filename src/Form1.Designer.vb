<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtModaiName As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents picQst As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ファイルFToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 終了XToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PUZZLEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 問題作成ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtModaiNameCopy As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents 問題修正削除ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBoxEditDelete As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonDelete As System.Windows.Forms.Button
    Friend WithEvents ButtonEditStart As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents col1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBoxEdit As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonEditBack As System.Windows.Forms.Button
    Friend WithEvents ButtonEditWrite As System.Windows.Forms.Button
    Friend WithEvents colMark1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMark2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMark3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBoxAns As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonAnsStart As System.Windows.Forms.Button
    Friend WithEvents rdbAns As System.Windows.Forms.RadioButton
    Friend WithEvents rdbMark3 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbMark2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbMark1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbFirst As System.Windows.Forms.RadioButton
    Friend WithEvents rdbLastSave As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxAnsSave As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents rdbSaveMark3 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbSaveMark2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbSaveMark1 As System.Windows.Forms.RadioButton
    Friend WithEvents rdbSaveLast As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxAnsLoad As System.Windows.Forms.GroupBox
    Friend WithEvents rbtLoadMark3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtLoadMark2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtLoadMark1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtLoadFirst As System.Windows.Forms.RadioButton
    Friend WithEvents rbtLoadLast As System.Windows.Forms.RadioButton
    Friend WithEvents ButtonLoad As System.Windows.Forms.Button
    Friend WithEvents rbtLoadAns As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxAnsBack As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonAnsBack As System.Windows.Forms.Button
    Friend WithEvents pnlNoDisp As System.Windows.Forms.Panel
    Friend WithEvents lbl25 As System.Windows.Forms.Label
    Friend WithEvents lbl24 As System.Windows.Forms.Label
    Friend WithEvents lbl23 As System.Windows.Forms.Label
    Friend WithEvents lbl22 As System.Windows.Forms.Label
    Friend WithEvents lbl21 As System.Windows.Forms.Label
    Friend WithEvents lbl20 As System.Windows.Forms.Label
    Friend WithEvents lbl19 As System.Windows.Forms.Label
    Friend WithEvents lbl18 As System.Windows.Forms.Label
    Friend WithEvents lbl17 As System.Windows.Forms.Label
    Friend WithEvents lblNo16 As System.Windows.Forms.Label
    Friend WithEvents lblNo15 As System.Windows.Forms.Label
    Friend WithEvents lblNo14 As System.Windows.Forms.Label
    Friend WithEvents lblNo13 As System.Windows.Forms.Label
    Friend WithEvents lblNo12 As System.Windows.Forms.Label
    Friend WithEvents lblNo11 As System.Windows.Forms.Label
    Friend WithEvents lblNo10 As System.Windows.Forms.Label
    Friend WithEvents lblNo9 As System.Windows.Forms.Label
    Friend WithEvents lblNo8 As System.Windows.Forms.Label
    Friend WithEvents lblNo7 As System.Windows.Forms.Label
    Friend WithEvents lblNo6 As System.Windows.Forms.Label
    Friend WithEvents lblNo5 As System.Windows.Forms.Label
    Friend WithEvents lblNo4 As System.Windows.Forms.Label
    Friend WithEvents lblNo3 As System.Windows.Forms.Label
    Friend WithEvents lblNo2 As System.Windows.Forms.Label
    Friend WithEvents lblNo1 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents GroupBoxMark As System.Windows.Forms.GroupBox
    Friend WithEvents rbtMarkEQU As System.Windows.Forms.RadioButton
    Friend WithEvents rbtMarkMaru As System.Windows.Forms.RadioButton
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButtonHint As System.Windows.Forms.Button
    Friend WithEvents ButtonImport As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ButtonExport As System.Windows.Forms.Button
    Friend WithEvents LabelMondaiName As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblMndaiName As System.Windows.Forms.Label

End Class
