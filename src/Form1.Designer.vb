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

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.ButtonImport = New System.Windows.Forms.Button()
        Me.txtModaiNameCopy = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtModaiName = New System.Windows.Forms.TextBox()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ファイルFToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.終了XToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PUZZLEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.問題作成ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.問題修正削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.col1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMark1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMark2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMark3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBoxEditDelete = New System.Windows.Forms.GroupBox()
        Me.ButtonDelete = New System.Windows.Forms.Button()
        Me.ButtonEditStart = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBoxEdit = New System.Windows.Forms.GroupBox()
        Me.LabelMondaiName = New System.Windows.Forms.Label()
        Me.ButtonExport = New System.Windows.Forms.Button()
        Me.ButtonEditBack = New System.Windows.Forms.Button()
        Me.ButtonEditWrite = New System.Windows.Forms.Button()
        Me.GroupBoxAns = New System.Windows.Forms.GroupBox()
        Me.ButtonAnsStart = New System.Windows.Forms.Button()
        Me.rdbAns = New System.Windows.Forms.RadioButton()
        Me.rdbMark3 = New System.Windows.Forms.RadioButton()
        Me.rdbMark2 = New System.Windows.Forms.RadioButton()
        Me.rdbMark1 = New System.Windows.Forms.RadioButton()
        Me.rdbFirst = New System.Windows.Forms.RadioButton()
        Me.rdbLastSave = New System.Windows.Forms.RadioButton()
        Me.GroupBoxAnsSave = New System.Windows.Forms.GroupBox()
        Me.ButtonSave = New System.Windows.Forms.Button()
        Me.rdbSaveMark3 = New System.Windows.Forms.RadioButton()
        Me.rdbSaveMark2 = New System.Windows.Forms.RadioButton()
        Me.rdbSaveMark1 = New System.Windows.Forms.RadioButton()
        Me.rdbSaveLast = New System.Windows.Forms.RadioButton()
        Me.GroupBoxAnsLoad = New System.Windows.Forms.GroupBox()
        Me.ButtonLoad = New System.Windows.Forms.Button()
        Me.rbtLoadAns = New System.Windows.Forms.RadioButton()
        Me.rbtLoadMark3 = New System.Windows.Forms.RadioButton()
        Me.rbtLoadMark2 = New System.Windows.Forms.RadioButton()
        Me.rbtLoadMark1 = New System.Windows.Forms.RadioButton()
        Me.rbtLoadFirst = New System.Windows.Forms.RadioButton()
        Me.rbtLoadLast = New System.Windows.Forms.RadioButton()
        Me.GroupBoxAnsBack = New System.Windows.Forms.GroupBox()
        Me.ButtonAnsBack = New System.Windows.Forms.Button()
        Me.pnlNoDisp = New System.Windows.Forms.Panel()
        Me.lbl25 = New System.Windows.Forms.Label()
        Me.lbl24 = New System.Windows.Forms.Label()
        Me.lbl23 = New System.Windows.Forms.Label()
        Me.lbl22 = New System.Windows.Forms.Label()
        Me.lbl21 = New System.Windows.Forms.Label()
        Me.lbl20 = New System.Windows.Forms.Label()
        Me.lbl19 = New System.Windows.Forms.Label()
        Me.lbl18 = New System.Windows.Forms.Label()
        Me.lbl17 = New System.Windows.Forms.Label()
        Me.lblNo16 = New System.Windows.Forms.Label()
        Me.lblNo15 = New System.Windows.Forms.Label()
        Me.lblNo14 = New System.Windows.Forms.Label()
        Me.lblNo13 = New System.Windows.Forms.Label()
        Me.lblNo12 = New System.Windows.Forms.Label()
        Me.lblNo11 = New System.Windows.Forms.Label()
        Me.lblNo10 = New System.Windows.Forms.Label()
        Me.lblNo9 = New System.Windows.Forms.Label()
        Me.lblNo8 = New System.Windows.Forms.Label()
        Me.lblNo7 = New System.Windows.Forms.Label()
        Me.lblNo6 = New System.Windows.Forms.Label()
        Me.lblNo5 = New System.Windows.Forms.Label()
        Me.lblNo4 = New System.Windows.Forms.Label()
        Me.lblNo3 = New System.Windows.Forms.Label()
        Me.lblNo2 = New System.Windows.Forms.Label()
        Me.lblNo1 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBoxMark = New System.Windows.Forms.GroupBox()
        Me.ButtonHint = New System.Windows.Forms.Button()
        Me.rbtMarkEQU = New System.Windows.Forms.RadioButton()
        Me.rbtMarkMaru = New System.Windows.Forms.RadioButton()
        Me.picQst = New System.Windows.Forms.PictureBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.lblMndaiName = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxEditDelete.SuspendLayout()
        Me.GroupBoxEdit.SuspendLayout()
        Me.GroupBoxAns.SuspendLayout()
        Me.GroupBoxAnsSave.SuspendLayout()
        Me.GroupBoxAnsLoad.SuspendLayout()
        Me.GroupBoxAnsBack.SuspendLayout()
        Me.pnlNoDisp.SuspendLayout()
        Me.GroupBoxMark.SuspendLayout()
        CType(Me.picQst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.ButtonImport)
        Me.GroupBox2.Controls.Add(Me.txtModaiNameCopy)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Button3)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Location = New System.Drawing.Point(753, 28)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(239, 211)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Visible = False
        '
        'ButtonImport
        '
        Me.ButtonImport.Location = New System.Drawing.Point(20, 166)
        Me.ButtonImport.Name = "ButtonImport"
        Me.ButtonImport.Size = New System.Drawing.Size(106, 23)
        Me.ButtonImport.TabIndex = 19
        Me.ButtonImport.Text = "問題のインポート"
        Me.ButtonImport.UseVisualStyleBackColor = True
        '
        'txtModaiNameCopy
        '
        Me.txtModaiNameCopy.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtModaiNameCopy.Location = New System.Drawing.Point(20, 44)
        Me.txtModaiNameCopy.MaxLength = 20
        Me.txtModaiNameCopy.Name = "txtModaiNameCopy"
        Me.txtModaiNameCopy.Size = New System.Drawing.Size(204, 19)
        Me.txtModaiNameCopy.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.txtModaiNameCopy, "名称が未入力の場合、登録時の日時が名称になります")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Location = New System.Drawing.Point(18, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "問題名称"
        Me.ToolTip1.SetToolTip(Me.Label2, "名称が未入力の場合、登録時の日時が名称になります")
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(20, 118)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(106, 36)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "問題設定に戻る"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(20, 81)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(106, 23)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "問題登録"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton7)
        Me.GroupBox1.Controls.Add(Me.RadioButton6)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtModaiName)
        Me.GroupBox1.Controls.Add(Me.RadioButton5)
        Me.GroupBox1.Controls.Add(Me.RadioButton4)
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 45)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(441, 179)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "問題を作る"
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Location = New System.Drawing.Point(27, 84)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(85, 16)
        Me.RadioButton7.TabIndex = 8
        Me.RadioButton7.Text = "9 x 9 ５連結"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(27, 62)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(85, 16)
        Me.RadioButton6.TabIndex = 7
        Me.RadioButton6.Text = "9 x 9 ４連結"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(219, 99)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "次へ進む"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(217, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "問題名称"
        Me.ToolTip1.SetToolTip(Me.Label1, "名称が未入力の場合、登録時の日時が名称になります")
        '
        'txtModaiName
        '
        Me.txtModaiName.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtModaiName.Location = New System.Drawing.Point(219, 62)
        Me.txtModaiName.MaxLength = 20
        Me.txtModaiName.Name = "txtModaiName"
        Me.txtModaiName.Size = New System.Drawing.Size(204, 19)
        Me.txtModaiName.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtModaiName, "名称が未入力の場合、登録時の日時が名称になります")
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(27, 150)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(61, 16)
        Me.RadioButton5.TabIndex = 4
        Me.RadioButton5.Text = "25 x 25"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(27, 128)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(131, 16)
        Me.RadioButton4.TabIndex = 3
        Me.RadioButton4.Text = "16 x 16 対角線ルール"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(27, 106)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(65, 16)
        Me.RadioButton3.TabIndex = 2
        Me.RadioButton3.Text = "16 x 16 "
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(27, 40)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(119, 16)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "9 x 9 対角線ルール"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(27, 18)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(49, 16)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "9 x 9"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Location = New System.Drawing.Point(17, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "問題名称"
        Me.ToolTip1.SetToolTip(Me.Label4, "名称が未入力の場合、登録時の日時が名称になります")
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルFToolStripMenuItem, Me.PUZZLEToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1594, 24)
        Me.MenuStrip1.TabIndex = 18
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルFToolStripMenuItem
        '
        Me.ファイルFToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.終了XToolStripMenuItem})
        Me.ファイルFToolStripMenuItem.Name = "ファイルFToolStripMenuItem"
        Me.ファイルFToolStripMenuItem.Size = New System.Drawing.Size(66, 20)
        Me.ファイルFToolStripMenuItem.Text = "ファイル(&F)"
        '
        '終了XToolStripMenuItem
        '
        Me.終了XToolStripMenuItem.Name = "終了XToolStripMenuItem"
        Me.終了XToolStripMenuItem.Size = New System.Drawing.Size(109, 22)
        Me.終了XToolStripMenuItem.Text = "終了(&X)"
        '
        'PUZZLEToolStripMenuItem
        '
        Me.PUZZLEToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.問題作成ToolStripMenuItem, Me.問題修正削除ToolStripMenuItem})
        Me.PUZZLEToolStripMenuItem.Name = "PUZZLEToolStripMenuItem"
        Me.PUZZLEToolStripMenuItem.Size = New System.Drawing.Size(75, 20)
        Me.PUZZLEToolStripMenuItem.Text = "PUZZLE(&G)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(158, 22)
        Me.ToolStripMenuItem1.Text = "問題を解く"
        '
        '問題作成ToolStripMenuItem
        '
        Me.問題作成ToolStripMenuItem.Name = "問題作成ToolStripMenuItem"
        Me.問題作成ToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.問題作成ToolStripMenuItem.Text = "問題を作る"
        '
        '問題修正削除ToolStripMenuItem
        '
        Me.問題修正削除ToolStripMenuItem.Name = "問題修正削除ToolStripMenuItem"
        Me.問題修正削除ToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.問題修正削除ToolStripMenuItem.Text = "問題の修正・削除"
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col1, Me.col2, Me.col3, Me.col4, Me.col5, Me.col6, Me.col7, Me.col8, Me.col9, Me.colMark1, Me.colMark2, Me.colMark3})
        Me.DataGridView1.Location = New System.Drawing.Point(1100, 89)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(651, 362)
        Me.DataGridView1.TabIndex = 19
        Me.DataGridView1.Visible = False
        '
        'col1
        '
        Me.col1.FillWeight = 150.0!
        Me.col1.HeaderText = "名称"
        Me.col1.MaxInputLength = 40
        Me.col1.MinimumWidth = 150
        Me.col1.Name = "col1"
        Me.col1.ReadOnly = True
        Me.col1.Width = 200
        '
        'col2
        '
        Me.col2.HeaderText = "タイプ"
        Me.col2.Name = "col2"
        Me.col2.ReadOnly = True
        Me.col2.Width = 60
        '
        'col3
        '
        Me.col3.HeaderText = "対角線"
        Me.col3.Name = "col3"
        Me.col3.ReadOnly = True
        Me.col3.Width = 70
        '
        'col4
        '
        Me.col4.HeaderText = "完成"
        Me.col4.Name = "col4"
        Me.col4.ReadOnly = True
        Me.col4.Width = 60
        '
        'col5
        '
        Me.col5.HeaderText = "ブックマーク"
        Me.col5.Name = "col5"
        Me.col5.ReadOnly = True
        '
        'col6
        '
        Me.col6.HeaderText = "作成日時"
        Me.col6.Name = "col6"
        Me.col6.ReadOnly = True
        '
        'col7
        '
        Me.col7.HeaderText = "ID_KEY"
        Me.col7.Name = "col7"
        '
        'col8
        '
        Me.col8.HeaderText = "PanelCount"
        Me.col8.Name = "col8"
        '
        'col9
        '
        Me.col9.HeaderText = "GAME_TYPE"
        Me.col9.Name = "col9"
        '
        'colMark1
        '
        Me.colMark1.HeaderText = "Mark1"
        Me.colMark1.Name = "colMark1"
        '
        'colMark2
        '
        Me.colMark2.HeaderText = "Mark2"
        Me.colMark2.Name = "colMark2"
        '
        'colMark3
        '
        Me.colMark3.HeaderText = "Mark3"
        Me.colMark3.Name = "colMark3"
        '
        'GroupBoxEditDelete
        '
        Me.GroupBoxEditDelete.Controls.Add(Me.ButtonDelete)
        Me.GroupBoxEditDelete.Controls.Add(Me.ButtonEditStart)
        Me.GroupBoxEditDelete.Controls.Add(Me.Label3)
        Me.GroupBoxEditDelete.Location = New System.Drawing.Point(1021, 370)
        Me.GroupBoxEditDelete.Name = "GroupBoxEditDelete"
        Me.GroupBoxEditDelete.Size = New System.Drawing.Size(162, 200)
        Me.GroupBoxEditDelete.TabIndex = 20
        Me.GroupBoxEditDelete.TabStop = False
        Me.GroupBoxEditDelete.Text = "問題の修正削除"
        Me.GroupBoxEditDelete.Visible = False
        '
        'ButtonDelete
        '
        Me.ButtonDelete.Location = New System.Drawing.Point(15, 171)
        Me.ButtonDelete.Name = "ButtonDelete"
        Me.ButtonDelete.Size = New System.Drawing.Size(75, 23)
        Me.ButtonDelete.TabIndex = 2
        Me.ButtonDelete.Text = "問題削除"
        Me.ButtonDelete.UseVisualStyleBackColor = True
        '
        'ButtonEditStart
        '
        Me.ButtonEditStart.Location = New System.Drawing.Point(15, 132)
        Me.ButtonEditStart.Name = "ButtonEditStart"
        Me.ButtonEditStart.Size = New System.Drawing.Size(75, 23)
        Me.ButtonEditStart.TabIndex = 1
        Me.ButtonEditStart.Text = "修正開始"
        Me.ButtonEditStart.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(13, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(132, 94)
        Me.Label3.TabIndex = 0
        '
        'GroupBoxEdit
        '
        Me.GroupBoxEdit.Controls.Add(Me.LabelMondaiName)
        Me.GroupBoxEdit.Controls.Add(Me.Label4)
        Me.GroupBoxEdit.Controls.Add(Me.ButtonExport)
        Me.GroupBoxEdit.Controls.Add(Me.ButtonEditBack)
        Me.GroupBoxEdit.Controls.Add(Me.ButtonEditWrite)
        Me.GroupBoxEdit.Location = New System.Drawing.Point(1011, 41)
        Me.GroupBoxEdit.Name = "GroupBoxEdit"
        Me.GroupBoxEdit.Size = New System.Drawing.Size(217, 233)
        Me.GroupBoxEdit.TabIndex = 22
        Me.GroupBoxEdit.TabStop = False
        Me.GroupBoxEdit.Text = "問題修正"
        Me.GroupBoxEdit.Visible = False
        '
        'LabelMondaiName
        '
        Me.LabelMondaiName.Location = New System.Drawing.Point(19, 44)
        Me.LabelMondaiName.Name = "LabelMondaiName"
        Me.LabelMondaiName.Size = New System.Drawing.Size(180, 23)
        Me.LabelMondaiName.TabIndex = 23
        Me.LabelMondaiName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonExport
        '
        Me.ButtonExport.Location = New System.Drawing.Point(18, 190)
        Me.ButtonExport.Name = "ButtonExport"
        Me.ButtonExport.Size = New System.Drawing.Size(106, 23)
        Me.ButtonExport.TabIndex = 21
        Me.ButtonExport.Text = "問題のエクスポート"
        Me.ButtonExport.UseVisualStyleBackColor = True
        '
        'ButtonEditBack
        '
        Me.ButtonEditBack.Location = New System.Drawing.Point(18, 134)
        Me.ButtonEditBack.Name = "ButtonEditBack"
        Me.ButtonEditBack.Size = New System.Drawing.Size(101, 36)
        Me.ButtonEditBack.TabIndex = 2
        Me.ButtonEditBack.Text = "問題選択に戻る"
        Me.ButtonEditBack.UseVisualStyleBackColor = True
        '
        'ButtonEditWrite
        '
        Me.ButtonEditWrite.Location = New System.Drawing.Point(18, 88)
        Me.ButtonEditWrite.Name = "ButtonEditWrite"
        Me.ButtonEditWrite.Size = New System.Drawing.Size(75, 23)
        Me.ButtonEditWrite.TabIndex = 1
        Me.ButtonEditWrite.Text = "問題登録"
        Me.ButtonEditWrite.UseVisualStyleBackColor = True
        '
        'GroupBoxAns
        '
        Me.GroupBoxAns.Controls.Add(Me.ButtonAnsStart)
        Me.GroupBoxAns.Controls.Add(Me.rdbAns)
        Me.GroupBoxAns.Controls.Add(Me.rdbMark3)
        Me.GroupBoxAns.Controls.Add(Me.rdbMark2)
        Me.GroupBoxAns.Controls.Add(Me.rdbMark1)
        Me.GroupBoxAns.Controls.Add(Me.rdbFirst)
        Me.GroupBoxAns.Controls.Add(Me.rdbLastSave)
        Me.GroupBoxAns.Location = New System.Drawing.Point(878, 245)
        Me.GroupBoxAns.Name = "GroupBoxAns"
        Me.GroupBoxAns.Size = New System.Drawing.Size(137, 212)
        Me.GroupBoxAns.TabIndex = 23
        Me.GroupBoxAns.TabStop = False
        Me.GroupBoxAns.Text = "問題を解く"
        Me.GroupBoxAns.Visible = False
        '
        'ButtonAnsStart
        '
        Me.ButtonAnsStart.Location = New System.Drawing.Point(19, 176)
        Me.ButtonAnsStart.Name = "ButtonAnsStart"
        Me.ButtonAnsStart.Size = New System.Drawing.Size(75, 23)
        Me.ButtonAnsStart.TabIndex = 6
        Me.ButtonAnsStart.Text = "開始"
        Me.ButtonAnsStart.UseVisualStyleBackColor = True
        '
        'rdbAns
        '
        Me.rdbAns.AutoSize = True
        Me.rdbAns.Location = New System.Drawing.Point(19, 145)
        Me.rdbAns.Name = "rdbAns"
        Me.rdbAns.Size = New System.Drawing.Size(80, 16)
        Me.rdbAns.TabIndex = 5
        Me.rdbAns.TabStop = True
        Me.rdbAns.Text = "正解を表示"
        Me.rdbAns.UseVisualStyleBackColor = True
        '
        'rdbMark3
        '
        Me.rdbMark3.AutoSize = True
        Me.rdbMark3.Location = New System.Drawing.Point(19, 123)
        Me.rdbMark3.Name = "rdbMark3"
        Me.rdbMark3.Size = New System.Drawing.Size(82, 16)
        Me.rdbMark3.TabIndex = 4
        Me.rdbMark3.TabStop = True
        Me.rdbMark3.Text = "ブックマーク３"
        Me.rdbMark3.UseVisualStyleBackColor = True
        '
        'rdbMark2
        '
        Me.rdbMark2.AutoSize = True
        Me.rdbMark2.Location = New System.Drawing.Point(19, 101)
        Me.rdbMark2.Name = "rdbMark2"
        Me.rdbMark2.Size = New System.Drawing.Size(82, 16)
        Me.rdbMark2.TabIndex = 3
        Me.rdbMark2.TabStop = True
        Me.rdbMark2.Text = "ブックマーク２"
        Me.rdbMark2.UseVisualStyleBackColor = True
        '
        'rdbMark1
        '
        Me.rdbMark1.AutoSize = True
        Me.rdbMark1.Location = New System.Drawing.Point(19, 79)
        Me.rdbMark1.Name = "rdbMark1"
        Me.rdbMark1.Size = New System.Drawing.Size(82, 16)
        Me.rdbMark1.TabIndex = 2
        Me.rdbMark1.TabStop = True
        Me.rdbMark1.Text = "ブックマーク１"
        Me.rdbMark1.UseVisualStyleBackColor = True
        '
        'rdbFirst
        '
        Me.rdbFirst.AutoSize = True
        Me.rdbFirst.Location = New System.Drawing.Point(19, 57)
        Me.rdbFirst.Name = "rdbFirst"
        Me.rdbFirst.Size = New System.Drawing.Size(65, 16)
        Me.rdbFirst.TabIndex = 1
        Me.rdbFirst.TabStop = True
        Me.rdbFirst.Text = "最初から"
        Me.rdbFirst.UseVisualStyleBackColor = True
        '
        'rdbLastSave
        '
        Me.rdbLastSave.AutoSize = True
        Me.rdbLastSave.Location = New System.Drawing.Point(19, 35)
        Me.rdbLastSave.Name = "rdbLastSave"
        Me.rdbLastSave.Size = New System.Drawing.Size(81, 16)
        Me.rdbLastSave.TabIndex = 0
        Me.rdbLastSave.TabStop = True
        Me.rdbLastSave.Text = "最後の保存"
        Me.rdbLastSave.UseVisualStyleBackColor = True
        '
        'GroupBoxAnsSave
        '
        Me.GroupBoxAnsSave.Controls.Add(Me.ButtonSave)
        Me.GroupBoxAnsSave.Controls.Add(Me.rdbSaveMark3)
        Me.GroupBoxAnsSave.Controls.Add(Me.rdbSaveMark2)
        Me.GroupBoxAnsSave.Controls.Add(Me.rdbSaveMark1)
        Me.GroupBoxAnsSave.Controls.Add(Me.rdbSaveLast)
        Me.GroupBoxAnsSave.Location = New System.Drawing.Point(561, 45)
        Me.GroupBoxAnsSave.Name = "GroupBoxAnsSave"
        Me.GroupBoxAnsSave.Size = New System.Drawing.Size(139, 153)
        Me.GroupBoxAnsSave.TabIndex = 24
        Me.GroupBoxAnsSave.TabStop = False
        Me.GroupBoxAnsSave.Text = "保存"
        Me.GroupBoxAnsSave.Visible = False
        '
        'ButtonSave
        '
        Me.ButtonSave.Location = New System.Drawing.Point(29, 119)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(75, 23)
        Me.ButtonSave.TabIndex = 5
        Me.ButtonSave.Text = "保存"
        Me.ButtonSave.UseVisualStyleBackColor = True
        '
        'rdbSaveMark3
        '
        Me.rdbSaveMark3.AutoSize = True
        Me.rdbSaveMark3.Location = New System.Drawing.Point(9, 91)
        Me.rdbSaveMark3.Name = "rdbSaveMark3"
        Me.rdbSaveMark3.Size = New System.Drawing.Size(82, 16)
        Me.rdbSaveMark3.TabIndex = 4
        Me.rdbSaveMark3.TabStop = True
        Me.rdbSaveMark3.Text = "ブックマーク３"
        Me.rdbSaveMark3.UseVisualStyleBackColor = True
        '
        'rdbSaveMark2
        '
        Me.rdbSaveMark2.AutoSize = True
        Me.rdbSaveMark2.Location = New System.Drawing.Point(9, 69)
        Me.rdbSaveMark2.Name = "rdbSaveMark2"
        Me.rdbSaveMark2.Size = New System.Drawing.Size(82, 16)
        Me.rdbSaveMark2.TabIndex = 3
        Me.rdbSaveMark2.TabStop = True
        Me.rdbSaveMark2.Text = "ブックマーク２"
        Me.rdbSaveMark2.UseVisualStyleBackColor = True
        '
        'rdbSaveMark1
        '
        Me.rdbSaveMark1.AutoSize = True
        Me.rdbSaveMark1.Location = New System.Drawing.Point(9, 47)
        Me.rdbSaveMark1.Name = "rdbSaveMark1"
        Me.rdbSaveMark1.Size = New System.Drawing.Size(82, 16)
        Me.rdbSaveMark1.TabIndex = 2
        Me.rdbSaveMark1.TabStop = True
        Me.rdbSaveMark1.Text = "ブックマーク１"
        Me.rdbSaveMark1.UseVisualStyleBackColor = True
        '
        'rdbSaveLast
        '
        Me.rdbSaveLast.AutoSize = True
        Me.rdbSaveLast.Location = New System.Drawing.Point(10, 25)
        Me.rdbSaveLast.Name = "rdbSaveLast"
        Me.rdbSaveLast.Size = New System.Drawing.Size(81, 16)
        Me.rdbSaveLast.TabIndex = 1
        Me.rdbSaveLast.TabStop = True
        Me.rdbSaveLast.Text = "現在の状態"
        Me.rdbSaveLast.UseVisualStyleBackColor = True
        '
        'GroupBoxAnsLoad
        '
        Me.GroupBoxAnsLoad.Controls.Add(Me.ButtonLoad)
        Me.GroupBoxAnsLoad.Controls.Add(Me.rbtLoadAns)
        Me.GroupBoxAnsLoad.Controls.Add(Me.rbtLoadMark3)
        Me.GroupBoxAnsLoad.Controls.Add(Me.rbtLoadMark2)
        Me.GroupBoxAnsLoad.Controls.Add(Me.rbtLoadMark1)
        Me.GroupBoxAnsLoad.Controls.Add(Me.rbtLoadFirst)
        Me.GroupBoxAnsLoad.Controls.Add(Me.rbtLoadLast)
        Me.GroupBoxAnsLoad.Location = New System.Drawing.Point(561, 231)
        Me.GroupBoxAnsLoad.Name = "GroupBoxAnsLoad"
        Me.GroupBoxAnsLoad.Size = New System.Drawing.Size(139, 220)
        Me.GroupBoxAnsLoad.TabIndex = 25
        Me.GroupBoxAnsLoad.TabStop = False
        Me.GroupBoxAnsLoad.Text = "読み込み"
        Me.GroupBoxAnsLoad.Visible = False
        '
        'ButtonLoad
        '
        Me.ButtonLoad.Location = New System.Drawing.Point(29, 175)
        Me.ButtonLoad.Name = "ButtonLoad"
        Me.ButtonLoad.Size = New System.Drawing.Size(75, 23)
        Me.ButtonLoad.TabIndex = 7
        Me.ButtonLoad.Text = "読み込み"
        Me.ButtonLoad.UseVisualStyleBackColor = True
        '
        'rbtLoadAns
        '
        Me.rbtLoadAns.AutoSize = True
        Me.rbtLoadAns.Location = New System.Drawing.Point(9, 139)
        Me.rbtLoadAns.Name = "rbtLoadAns"
        Me.rbtLoadAns.Size = New System.Drawing.Size(80, 16)
        Me.rbtLoadAns.TabIndex = 6
        Me.rbtLoadAns.TabStop = True
        Me.rbtLoadAns.Text = "正解を表示"
        Me.rbtLoadAns.UseVisualStyleBackColor = True
        '
        'rbtLoadMark3
        '
        Me.rbtLoadMark3.AutoSize = True
        Me.rbtLoadMark3.Location = New System.Drawing.Point(9, 95)
        Me.rbtLoadMark3.Name = "rbtLoadMark3"
        Me.rbtLoadMark3.Size = New System.Drawing.Size(82, 16)
        Me.rbtLoadMark3.TabIndex = 4
        Me.rbtLoadMark3.TabStop = True
        Me.rbtLoadMark3.Text = "ブックマーク３"
        Me.rbtLoadMark3.UseVisualStyleBackColor = True
        '
        'rbtLoadMark2
        '
        Me.rbtLoadMark2.AutoSize = True
        Me.rbtLoadMark2.Location = New System.Drawing.Point(9, 73)
        Me.rbtLoadMark2.Name = "rbtLoadMark2"
        Me.rbtLoadMark2.Size = New System.Drawing.Size(82, 16)
        Me.rbtLoadMark2.TabIndex = 3
        Me.rbtLoadMark2.TabStop = True
        Me.rbtLoadMark2.Text = "ブックマーク２"
        Me.rbtLoadMark2.UseVisualStyleBackColor = True
        '
        'rbtLoadMark1
        '
        Me.rbtLoadMark1.AutoSize = True
        Me.rbtLoadMark1.Location = New System.Drawing.Point(9, 51)
        Me.rbtLoadMark1.Name = "rbtLoadMark1"
        Me.rbtLoadMark1.Size = New System.Drawing.Size(82, 16)
        Me.rbtLoadMark1.TabIndex = 2
        Me.rbtLoadMark1.TabStop = True
        Me.rbtLoadMark1.Text = "ブックマーク１"
        Me.rbtLoadMark1.UseVisualStyleBackColor = True
        '
        'rbtLoadFirst
        '
        Me.rbtLoadFirst.AutoSize = True
        Me.rbtLoadFirst.Location = New System.Drawing.Point(9, 117)
        Me.rbtLoadFirst.Name = "rbtLoadFirst"
        Me.rbtLoadFirst.Size = New System.Drawing.Size(65, 16)
        Me.rbtLoadFirst.TabIndex = 5
        Me.rbtLoadFirst.TabStop = True
        Me.rbtLoadFirst.Text = "最初から"
        Me.rbtLoadFirst.UseVisualStyleBackColor = True
        '
        'rbtLoadLast
        '
        Me.rbtLoadLast.AutoSize = True
        Me.rbtLoadLast.Location = New System.Drawing.Point(9, 29)
        Me.rbtLoadLast.Name = "rbtLoadLast"
        Me.rbtLoadLast.Size = New System.Drawing.Size(81, 16)
        Me.rbtLoadLast.TabIndex = 1
        Me.rbtLoadLast.TabStop = True
        Me.rbtLoadLast.Text = "最後の保存"
        Me.rbtLoadLast.UseVisualStyleBackColor = True
        '
        'GroupBoxAnsBack
        '
        Me.GroupBoxAnsBack.Controls.Add(Me.ButtonAnsBack)
        Me.GroupBoxAnsBack.Location = New System.Drawing.Point(561, 457)
        Me.GroupBoxAnsBack.Name = "GroupBoxAnsBack"
        Me.GroupBoxAnsBack.Size = New System.Drawing.Size(139, 100)
        Me.GroupBoxAnsBack.TabIndex = 26
        Me.GroupBoxAnsBack.TabStop = False
        Me.GroupBoxAnsBack.Visible = False
        '
        'ButtonAnsBack
        '
        Me.ButtonAnsBack.Location = New System.Drawing.Point(19, 32)
        Me.ButtonAnsBack.Name = "ButtonAnsBack"
        Me.ButtonAnsBack.Size = New System.Drawing.Size(101, 36)
        Me.ButtonAnsBack.TabIndex = 3
        Me.ButtonAnsBack.Text = "問題選択に戻る"
        Me.ButtonAnsBack.UseVisualStyleBackColor = True
        '
        'pnlNoDisp
        '
        Me.pnlNoDisp.Controls.Add(Me.lbl25)
        Me.pnlNoDisp.Controls.Add(Me.lbl24)
        Me.pnlNoDisp.Controls.Add(Me.lbl23)
        Me.pnlNoDisp.Controls.Add(Me.lbl22)
        Me.pnlNoDisp.Controls.Add(Me.lbl21)
        Me.pnlNoDisp.Controls.Add(Me.lbl20)
        Me.pnlNoDisp.Controls.Add(Me.lbl19)
        Me.pnlNoDisp.Controls.Add(Me.lbl18)
        Me.pnlNoDisp.Controls.Add(Me.lbl17)
        Me.pnlNoDisp.Controls.Add(Me.lblNo16)
        Me.pnlNoDisp.Controls.Add(Me.lblNo15)
        Me.pnlNoDisp.Controls.Add(Me.lblNo14)
        Me.pnlNoDisp.Controls.Add(Me.lblNo13)
        Me.pnlNoDisp.Controls.Add(Me.lblNo12)
        Me.pnlNoDisp.Controls.Add(Me.lblNo11)
        Me.pnlNoDisp.Controls.Add(Me.lblNo10)
        Me.pnlNoDisp.Controls.Add(Me.lblNo9)
        Me.pnlNoDisp.Controls.Add(Me.lblNo8)
        Me.pnlNoDisp.Controls.Add(Me.lblNo7)
        Me.pnlNoDisp.Controls.Add(Me.lblNo6)
        Me.pnlNoDisp.Controls.Add(Me.lblNo5)
        Me.pnlNoDisp.Controls.Add(Me.lblNo4)
        Me.pnlNoDisp.Controls.Add(Me.lblNo3)
        Me.pnlNoDisp.Controls.Add(Me.lblNo2)
        Me.pnlNoDisp.Controls.Add(Me.lblNo1)
        Me.pnlNoDisp.Location = New System.Drawing.Point(30, 463)
        Me.pnlNoDisp.Name = "pnlNoDisp"
        Me.pnlNoDisp.Size = New System.Drawing.Size(1431, 25)
        Me.pnlNoDisp.TabIndex = 27
        Me.pnlNoDisp.Visible = False
        '
        'lbl25
        '
        Me.lbl25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl25.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl25.Location = New System.Drawing.Point(1368, 8)
        Me.lbl25.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl25.Name = "lbl25"
        Me.lbl25.Size = New System.Drawing.Size(58, 13)
        Me.lbl25.TabIndex = 24
        Me.lbl25.Text = "25: 1/25"
        Me.lbl25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl24
        '
        Me.lbl24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl24.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl24.Location = New System.Drawing.Point(1311, 8)
        Me.lbl24.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl24.Name = "lbl24"
        Me.lbl24.Size = New System.Drawing.Size(58, 13)
        Me.lbl24.TabIndex = 23
        Me.lbl24.Text = "25: 1/25"
        Me.lbl24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl23
        '
        Me.lbl23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl23.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl23.Location = New System.Drawing.Point(1254, 8)
        Me.lbl23.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl23.Name = "lbl23"
        Me.lbl23.Size = New System.Drawing.Size(58, 13)
        Me.lbl23.TabIndex = 22
        Me.lbl23.Text = "25: 1/25"
        Me.lbl23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl22
        '
        Me.lbl22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl22.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl22.Location = New System.Drawing.Point(1197, 8)
        Me.lbl22.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl22.Name = "lbl22"
        Me.lbl22.Size = New System.Drawing.Size(58, 13)
        Me.lbl22.TabIndex = 21
        Me.lbl22.Text = "25: 1/25"
        Me.lbl22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl21
        '
        Me.lbl21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl21.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl21.Location = New System.Drawing.Point(1140, 8)
        Me.lbl21.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl21.Name = "lbl21"
        Me.lbl21.Size = New System.Drawing.Size(58, 13)
        Me.lbl21.TabIndex = 20
        Me.lbl21.Text = "25: 1/25"
        Me.lbl21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl20
        '
        Me.lbl20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl20.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl20.Location = New System.Drawing.Point(1083, 8)
        Me.lbl20.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl20.Name = "lbl20"
        Me.lbl20.Size = New System.Drawing.Size(58, 13)
        Me.lbl20.TabIndex = 19
        Me.lbl20.Text = "25: 1/25"
        Me.lbl20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl19
        '
        Me.lbl19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl19.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl19.Location = New System.Drawing.Point(1026, 8)
        Me.lbl19.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl19.Name = "lbl19"
        Me.lbl19.Size = New System.Drawing.Size(58, 13)
        Me.lbl19.TabIndex = 18
        Me.lbl19.Text = "25: 1/25"
        Me.lbl19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl18
        '
        Me.lbl18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl18.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl18.Location = New System.Drawing.Point(969, 8)
        Me.lbl18.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl18.Name = "lbl18"
        Me.lbl18.Size = New System.Drawing.Size(58, 13)
        Me.lbl18.TabIndex = 17
        Me.lbl18.Text = "25: 1/25"
        Me.lbl18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl17
        '
        Me.lbl17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl17.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl17.Location = New System.Drawing.Point(912, 8)
        Me.lbl17.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl17.Name = "lbl17"
        Me.lbl17.Size = New System.Drawing.Size(58, 13)
        Me.lbl17.TabIndex = 16
        Me.lbl17.Text = "25: 1/25"
        Me.lbl17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNo16
        '
        Me.lblNo16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNo16.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNo16.Location = New System.Drawing.Point(855, 8)
        Me.lblNo16.Margin = New System.Windows.Forms.Padding(0)
        Me.lblNo16.Name = "lblNo16"
        Me.lblNo16.Size = New System.Drawing.Size(58, 13)
        Me.lblNo16.TabIndex = 15
        Me.lblNo16.Text = "25: 1/25"
        Me.lblNo16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNo15
        '
        Me.lblNo15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNo15.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNo15.Location = New System.Drawing.Point(798, 8)
        Me.lblNo15.Margin = New System.Windows.Forms.Padding(0)
        Me.lblNo15.Name = "lblNo15"
        Me.lblNo15.Size = New System.Drawing.Size(58, 13)
        Me.lblNo15.TabIndex = 14
        Me.lblNo15.Text = "25: 1/25"
        Me.lblNo15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNo14
        '
        Me.lblNo14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNo14.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNo14.Location = New System.Drawing.Point(741, 8)
        Me.lblNo14.Margin = New System.Windows.Forms.Padding(0)
        Me.lblNo14.Name = "lblNo14"
        Me.lblNo14.Size = New System.Drawing.Size(58, 13)
        Me.lblNo14.TabIndex = 13
        Me.lblNo14.Text = "25: 1/25"
        Me.lblNo14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNo13
        '
        Me.lblNo13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNo13.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNo13.Location = New System.Drawing.Point(684, 8)
        Me.lblNo13.Margin = New System.Windows.Forms.Padding(0)
        Me.lblNo13.Name = "lblNo13"
        Me.lblNo13.Size = New System.Drawing.Size(58, 13)
        Me.lblNo13.TabIndex = 12
        Me.lblNo13.Text = "25: 1/25"
        Me.lblNo13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNo12
        '
        Me.lblNo12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNo12.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNo12.Location = New System.Drawing.Point(627, 8)
        Me.lblNo12.Margin = New System.Windows.Forms.Padding(0)
        Me.lblNo12.Name = "lblNo12"
        Me.lblNo12.Size = New System.Drawing.Size(58, 13)
        Me.lblNo12.TabIndex = 11
        Me.lblNo12.Text = "25: 1/25"
        Me.lblNo12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNo11
        '
        Me.lblNo11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNo11.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNo11.Location = New System.Drawing.Point(570, 8)
        Me.lblNo11.Margin = New System.Windows.Forms.Padding(0)
        Me.lblNo11.Name = "lblNo11"
        Me.lblNo11.Size = New System.Drawing.Size(58, 13)
        Me.lblNo11.TabIndex = 10
        Me.lblNo11.Text = "25: 1/25"
        Me.lblNo11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNo10
        '
        Me.lblNo10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNo10.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNo10.Location = New System.Drawing.Point(513, 8)
        Me.lblNo10.Margin = New System.Windows.Forms.Padding(0)
        Me.lblNo10.Name = "lblNo10"
        Me.lblNo10.Size = New System.Drawing.Size(58, 13)
        Me.lblNo10.TabIndex = 9
        Me.lblNo10.Text = "25: 1/25"
        Me.lblNo10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNo9
        '
        Me.lblNo9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNo9.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNo9.Location = New System.Drawing.Point(456, 8)
        Me.lblNo9.Margin = New System.Windows.Forms.Padding(0)
        Me.lblNo9.Name = "lblNo9"
        Me.lblNo9.Size = New System.Drawing.Size(58, 13)
        Me.lblNo9.TabIndex = 8
        Me.lblNo9.Text = "25: 1/25"
        Me.lblNo9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNo8
        '
        Me.lblNo8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNo8.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNo8.Location = New System.Drawing.Point(399, 8)
        Me.lblNo8.Margin = New System.Windows.Forms.Padding(0)
        Me.lblNo8.Name = "lblNo8"
        Me.lblNo8.Size = New System.Drawing.Size(58, 13)
        Me.lblNo8.TabIndex = 7
        Me.lblNo8.Text = "25: 1/25"
        Me.lblNo8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNo7
        '
        Me.lblNo7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNo7.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNo7.Location = New System.Drawing.Point(342, 8)
        Me.lblNo7.Margin = New System.Windows.Forms.Padding(0)
        Me.lblNo7.Name = "lblNo7"
        Me.lblNo7.Size = New System.Drawing.Size(58, 13)
        Me.lblNo7.TabIndex = 6
        Me.lblNo7.Text = "25: 1/25"
        Me.lblNo7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'lblNo6
        '
        Me.lblNo6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNo6.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNo6.Location = New System.Drawing.Point(285, 8)
        Me.lblNo6.Margin = New System.Windows.Forms.Padding(0)
        Me.lblNo6.Name = "lblNo6"
        Me.lblNo6.Size = New System.Drawing.Size(58, 13)
        Me.lblNo6.TabIndex = 5
        Me.lblNo6.Text = "25: 1/25"
        Me.lblNo6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNo5
        '
        Me.lblNo5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNo5.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNo5.Location = New System.Drawing.Point(228, 8)
        Me.lblNo5.Margin = New System.Windows.Forms.Padding(0)
        Me.lblNo5.Name = "lblNo5"
        Me.lblNo5.Size = New System.Drawing.Size(58, 13)
        Me.lblNo5.TabIndex = 4
        Me.lblNo5.Text = "25: 1/25"
        Me.lblNo5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNo4
        '
        Me.lblNo4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNo4.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNo4.Location = New System.Drawing.Point(171, 8)
        Me.lblNo4.Margin = New System.Windows.Forms.Padding(0)
        Me.lblNo4.Name = "lblNo4"
        Me.lblNo4.Size = New System.Drawing.Size(58, 13)
        Me.lblNo4.TabIndex = 3
        Me.lblNo4.Text = "25: 1/25"
        Me.lblNo4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNo3
        '
        Me.lblNo3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNo3.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNo3.Location = New System.Drawing.Point(114, 8)
        Me.lblNo3.Margin = New System.Windows.Forms.Padding(0)
        Me.lblNo3.Name = "lblNo3"
        Me.lblNo3.Size = New System.Drawing.Size(58, 13)
        Me.lblNo3.TabIndex = 2
        Me.lblNo3.Text = "25: 1/25"
        Me.lblNo3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNo2
        '
        Me.lblNo2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNo2.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNo2.Location = New System.Drawing.Point(57, 8)
        Me.lblNo2.Margin = New System.Windows.Forms.Padding(0)
        Me.lblNo2.Name = "lblNo2"
        Me.lblNo2.Size = New System.Drawing.Size(58, 13)
        Me.lblNo2.TabIndex = 1
        Me.lblNo2.Text = "25: 28/25"
        Me.lblNo2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNo1
        '
        Me.lblNo1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNo1.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNo1.Location = New System.Drawing.Point(0, 8)
        Me.lblNo1.Name = "lblNo1"
        Me.lblNo1.Size = New System.Drawing.Size(58, 13)
        Me.lblNo1.TabIndex = 0
        Me.lblNo1.Text = "25: 11/25"
        Me.lblNo1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'GroupBoxMark
        '
        Me.GroupBoxMark.Controls.Add(Me.ButtonHint)
        Me.GroupBoxMark.Controls.Add(Me.rbtMarkEQU)
        Me.GroupBoxMark.Controls.Add(Me.rbtMarkMaru)
        Me.GroupBoxMark.Location = New System.Drawing.Point(721, 266)
        Me.GroupBoxMark.Name = "GroupBoxMark"
        Me.GroupBoxMark.Size = New System.Drawing.Size(139, 120)
        Me.GroupBoxMark.TabIndex = 29
        Me.GroupBoxMark.TabStop = False
        Me.GroupBoxMark.Text = "チェックマーク"
        Me.GroupBoxMark.Visible = False
        '
        'ButtonHint
        '
        Me.ButtonHint.Location = New System.Drawing.Point(32, 81)
        Me.ButtonHint.Name = "ButtonHint"
        Me.ButtonHint.Size = New System.Drawing.Size(75, 23)
        Me.ButtonHint.TabIndex = 8
        Me.ButtonHint.Text = "ヒント"
        Me.ButtonHint.UseVisualStyleBackColor = True
        '
        'rbtMarkEQU
        '
        Me.rbtMarkEQU.AutoSize = True
        Me.rbtMarkEQU.ForeColor = System.Drawing.Color.Red
        Me.rbtMarkEQU.Location = New System.Drawing.Point(32, 52)
        Me.rbtMarkEQU.Name = "rbtMarkEQU"
        Me.rbtMarkEQU.Size = New System.Drawing.Size(35, 16)
        Me.rbtMarkEQU.TabIndex = 1
        Me.rbtMarkEQU.TabStop = True
        Me.rbtMarkEQU.Text = "＝"
        Me.rbtMarkEQU.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbtMarkEQU.UseVisualStyleBackColor = True
        '
        'rbtMarkMaru
        '
        Me.rbtMarkMaru.AutoSize = True
        Me.rbtMarkMaru.ForeColor = System.Drawing.Color.Red
        Me.rbtMarkMaru.Location = New System.Drawing.Point(32, 25)
        Me.rbtMarkMaru.Name = "rbtMarkMaru"
        Me.rbtMarkMaru.Size = New System.Drawing.Size(35, 16)
        Me.rbtMarkMaru.TabIndex = 0
        Me.rbtMarkMaru.TabStop = True
        Me.rbtMarkMaru.Text = "○"
        Me.rbtMarkMaru.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbtMarkMaru.UseVisualStyleBackColor = True
        '
        'picQst
        '
        Me.picQst.Location = New System.Drawing.Point(12, 260)
        Me.picQst.Name = "picQst"
        Me.picQst.Size = New System.Drawing.Size(502, 797)
        Me.picQst.TabIndex = 1
        Me.picQst.TabStop = False
        Me.picQst.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'lblMndaiName
        '
        Me.lblMndaiName.Location = New System.Drawing.Point(194, 231)
        Me.lblMndaiName.Name = "lblMndaiName"
        Me.lblMndaiName.Size = New System.Drawing.Size(320, 16)
        Me.lblMndaiName.TabIndex = 30
        Me.lblMndaiName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1594, 868)
        Me.Controls.Add(Me.lblMndaiName)
        Me.Controls.Add(Me.GroupBoxMark)
        Me.Controls.Add(Me.pnlNoDisp)
        Me.Controls.Add(Me.GroupBoxAnsBack)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBoxAnsLoad)
        Me.Controls.Add(Me.GroupBoxAnsSave)
        Me.Controls.Add(Me.GroupBoxAns)
        Me.Controls.Add(Me.GroupBoxEdit)
        Me.Controls.Add(Me.GroupBoxEditDelete)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.picQst)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ナンバープレース補助"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxEditDelete.ResumeLayout(False)
        Me.GroupBoxEdit.ResumeLayout(False)
        Me.GroupBoxEdit.PerformLayout()
        Me.GroupBoxAns.ResumeLayout(False)
        Me.GroupBoxAns.PerformLayout()
        Me.GroupBoxAnsSave.ResumeLayout(False)
        Me.GroupBoxAnsSave.PerformLayout()
        Me.GroupBoxAnsLoad.ResumeLayout(False)
        Me.GroupBoxAnsLoad.PerformLayout()
        Me.GroupBoxAnsBack.ResumeLayout(False)
        Me.pnlNoDisp.ResumeLayout(False)
        Me.GroupBoxMark.ResumeLayout(False)
        Me.GroupBoxMark.PerformLayout()
        CType(Me.picQst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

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
