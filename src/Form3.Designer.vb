<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form3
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

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form3))
        Me.ButtonCSVread = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label待機 = New System.Windows.Forms.Label()
        Me.Check端子電圧 = New System.Windows.Forms.CheckBox()
        Me.CheckBox画像処理 = New System.Windows.Forms.CheckBox()
        Me.CheckBER指数 = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RadioButtonファイル名 = New System.Windows.Forms.RadioButton()
        Me.RadioButton測定時刻 = New System.Windows.Forms.RadioButton()
        Me.CheckSubFoder = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CheckBoxまとめ = New System.Windows.Forms.CheckBox()
        Me.RadioButtonAll1頁 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3頁 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1頁 = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonCSVread
        '
        Me.ButtonCSVread.Location = New System.Drawing.Point(16, 15)
        Me.ButtonCSVread.Margin = New System.Windows.Forms.Padding(4)
        Me.ButtonCSVread.Name = "ButtonCSVread"
        Me.ButtonCSVread.Size = New System.Drawing.Size(177, 39)
        Me.ButtonCSVread.TabIndex = 14
        Me.ButtonCSVread.Text = "CSVファイルの読み込み"
        Me.ButtonCSVread.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(16, 155)
        Me.ProgressBar1.Margin = New System.Windows.Forms.Padding(4)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(345, 39)
        Me.ProgressBar1.TabIndex = 36
        Me.ProgressBar1.Visible = False
        '
        'Label待機
        '
        Me.Label待機.AutoSize = True
        Me.Label待機.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label待機.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label待機.ForeColor = System.Drawing.Color.Red
        Me.Label待機.Location = New System.Drawing.Point(31, 178)
        Me.Label待機.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label待機.Name = "Label待機"
        Me.Label待機.Size = New System.Drawing.Size(308, 17)
        Me.Label待機.TabIndex = 37
        Me.Label待機.Text = "Excelファイル作成中。しばらくお待ちください。"
        Me.Label待機.Visible = False
        '
        'Check端子電圧
        '
        Me.Check端子電圧.Location = New System.Drawing.Point(201, 25)
        Me.Check端子電圧.Margin = New System.Windows.Forms.Padding(4)
        Me.Check端子電圧.Name = "Check端子電圧"
        Me.Check端子電圧.Size = New System.Drawing.Size(160, 20)
        Me.Check端子電圧.TabIndex = 38
        Me.Check端子電圧.Text = "レベル(dBμV)のみ"
        Me.ToolTip1.SetToolTip(Me.Check端子電圧, "レベルのみの集計になります。")
        Me.Check端子電圧.UseVisualStyleBackColor = True
        '
        'CheckBox画像処理
        '
        Me.CheckBox画像処理.Checked = True
        Me.CheckBox画像処理.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox画像処理.Location = New System.Drawing.Point(308, 34)
        Me.CheckBox画像処理.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox画像処理.Name = "CheckBox画像処理"
        Me.CheckBox画像処理.Size = New System.Drawing.Size(160, 20)
        Me.CheckBox画像処理.TabIndex = 42
        Me.CheckBox画像処理.Text = "画像を処理しない"
        Me.ToolTip1.SetToolTip(Me.CheckBox画像処理, "画像ファイルを処理しません。")
        Me.CheckBox画像処理.UseVisualStyleBackColor = True
        Me.CheckBox画像処理.Visible = False
        '
        'CheckBER指数
        '
        Me.CheckBER指数.AutoSize = True
        Me.CheckBER指数.Location = New System.Drawing.Point(481, 12)
        Me.CheckBER指数.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBER指数.Name = "CheckBER指数"
        Me.CheckBER指数.Size = New System.Drawing.Size(149, 19)
        Me.CheckBER指数.TabIndex = 43
        Me.CheckBER指数.Text = "BER：指数のみ表示"
        Me.ToolTip1.SetToolTip(Me.CheckBER指数, "E-4 のように指数のみ表示。")
        Me.CheckBER指数.UseVisualStyleBackColor = True
        Me.CheckBER指数.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButtonファイル名)
        Me.GroupBox1.Controls.Add(Me.RadioButton測定時刻)
        Me.GroupBox1.Location = New System.Drawing.Point(401, 61)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(236, 68)
        Me.GroupBox1.TabIndex = 44
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ソート方法"
        Me.GroupBox1.Visible = False
        '
        'RadioButtonファイル名
        '
        Me.RadioButtonファイル名.AutoSize = True
        Me.RadioButtonファイル名.Location = New System.Drawing.Point(24, 46)
        Me.RadioButtonファイル名.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButtonファイル名.Name = "RadioButtonファイル名"
        Me.RadioButtonファイル名.Size = New System.Drawing.Size(100, 19)
        Me.RadioButtonファイル名.TabIndex = 1
        Me.RadioButtonファイル名.Text = "ファイル名順"
        Me.ToolTip1.SetToolTip(Me.RadioButtonファイル名, "保存されているファイル名でソートします。")
        Me.RadioButtonファイル名.UseVisualStyleBackColor = True
        '
        'RadioButton測定時刻
        '
        Me.RadioButton測定時刻.AutoSize = True
        Me.RadioButton測定時刻.Checked = True
        Me.RadioButton測定時刻.Location = New System.Drawing.Point(24, 19)
        Me.RadioButton測定時刻.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton測定時刻.Name = "RadioButton測定時刻"
        Me.RadioButton測定時刻.Size = New System.Drawing.Size(103, 19)
        Me.RadioButton測定時刻.TabIndex = 0
        Me.RadioButton測定時刻.TabStop = True
        Me.RadioButton測定時刻.Text = "測定時刻順"
        Me.ToolTip1.SetToolTip(Me.RadioButton測定時刻, "測定した時刻順にソートし、集計します。")
        Me.RadioButton測定時刻.UseVisualStyleBackColor = True
        '
        'CheckSubFoder
        '
        Me.CheckSubFoder.AutoSize = True
        Me.CheckSubFoder.Location = New System.Drawing.Point(481, 34)
        Me.CheckSubFoder.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckSubFoder.Name = "CheckSubFoder"
        Me.CheckSubFoder.Size = New System.Drawing.Size(145, 19)
        Me.CheckSubFoder.TabIndex = 45
        Me.CheckSubFoder.Text = "サブフォルダーも含む"
        Me.ToolTip1.SetToolTip(Me.CheckSubFoder, "サブフォルダー内のCSVファイルもすべて集計します。")
        Me.CheckSubFoder.UseVisualStyleBackColor = True
        Me.CheckSubFoder.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckBoxまとめ)
        Me.GroupBox2.Controls.Add(Me.RadioButtonAll1頁)
        Me.GroupBox2.Controls.Add(Me.RadioButton3頁)
        Me.GroupBox2.Controls.Add(Me.RadioButton1頁)
        Me.GroupBox2.Location = New System.Drawing.Point(35, 56)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(292, 94)
        Me.GroupBox2.TabIndex = 46
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Sheetの選択"
        '
        'CheckBoxまとめ
        '
        Me.CheckBoxまとめ.AutoSize = True
        Me.CheckBoxまとめ.Location = New System.Drawing.Point(187, 69)
        Me.CheckBoxまとめ.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBoxまとめ.Name = "CheckBoxまとめ"
        Me.CheckBoxまとめ.Size = New System.Drawing.Size(91, 19)
        Me.CheckBoxまとめ.TabIndex = 47
        Me.CheckBoxまとめ.Text = "自動まとめ"
        Me.CheckBoxまとめ.UseVisualStyleBackColor = True
        Me.CheckBoxまとめ.Visible = False
        '
        'RadioButtonAll1頁
        '
        Me.RadioButtonAll1頁.AutoSize = True
        Me.RadioButtonAll1頁.Location = New System.Drawing.Point(8, 71)
        Me.RadioButtonAll1頁.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButtonAll1頁.Name = "RadioButtonAll1頁"
        Me.RadioButtonAll1頁.Size = New System.Drawing.Size(119, 19)
        Me.RadioButtonAll1頁.TabIndex = 2
        Me.RadioButtonAll1頁.Text = "すべてを1シート"
        Me.RadioButtonAll1頁.UseVisualStyleBackColor = True
        '
        'RadioButton3頁
        '
        Me.RadioButton3頁.AutoSize = True
        Me.RadioButton3頁.Location = New System.Drawing.Point(8, 44)
        Me.RadioButton3頁.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton3頁.Name = "RadioButton3頁"
        Me.RadioButton3頁.Size = New System.Drawing.Size(251, 19)
        Me.RadioButton3頁.TabIndex = 1
        Me.RadioButton3頁.Text = "バンド別にシート (UHF,BS,110°CS)"
        Me.RadioButton3頁.UseVisualStyleBackColor = True
        '
        'RadioButton1頁
        '
        Me.RadioButton1頁.AutoSize = True
        Me.RadioButton1頁.Checked = True
        Me.RadioButton1頁.Location = New System.Drawing.Point(8, 19)
        Me.RadioButton1頁.Margin = New System.Windows.Forms.Padding(4)
        Me.RadioButton1頁.Name = "RadioButton1頁"
        Me.RadioButton1頁.Size = New System.Drawing.Size(232, 19)
        Me.RadioButton1頁.TabIndex = 0
        Me.RadioButton1頁.TabStop = True
        Me.RadioButton1頁.Text = "3波を1ページ (UHF,BS,110°CS)"
        Me.RadioButton1頁.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label1.Location = New System.Drawing.Point(347, 198)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 15)
        Me.Label1.TabIndex = 47
        Me.Label1.Text = "Ver 1.1"
        '
        'Form3
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 217)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Check端子電圧)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.CheckSubFoder)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CheckBER指数)
        Me.Controls.Add(Me.CheckBox画像処理)
        Me.Controls.Add(Me.Label待機)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.ButtonCSVread)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form3"
        Me.Text = "レベルチェッカーデータ集計"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonCSVread As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label待機 As System.Windows.Forms.Label
    Friend WithEvents Check端子電圧 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox画像処理 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBER指数 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonファイル名 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton測定時刻 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckSubFoder As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton3頁 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1頁 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonAll1頁 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBoxまとめ As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
