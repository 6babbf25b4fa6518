Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblAnswer As System.Windows.Forms.Label
    Friend WithEvents lblQuestion As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnRanking As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnGarvoVan As System.Windows.Forms.Button
    Friend WithEvents lblShape As System.Windows.Forms.Label
    Friend WithEvents cmbMode As System.Windows.Forms.ComboBox
    Friend WithEvents Pic1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblHiScore As System.Windows.Forms.Label
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents lblHiCaption As System.Windows.Forms.Label
    Friend WithEvents TT As System.Windows.Forms.ToolTip
    '注意: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないで下さい。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.lblAnswer = New System.Windows.Forms.Label
        Me.lblQuestion = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btnRanking = New System.Windows.Forms.Button
        Me.btnClear = New System.Windows.Forms.Button
        Me.btnGarvoVan = New System.Windows.Forms.Button
        Me.lblShape = New System.Windows.Forms.Label
        Me.lblMsg = New System.Windows.Forms.Label
        Me.cmbMode = New System.Windows.Forms.ComboBox
        Me.Pic1 = New System.Windows.Forms.PictureBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblHiScore = New System.Windows.Forms.Label
        Me.lblHiCaption = New System.Windows.Forms.Label
        Me.TT = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lblAnswer
        '
        Me.lblAnswer.BackColor = System.Drawing.Color.Transparent
        Me.lblAnswer.Font = New System.Drawing.Font("MS UI Gothic", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAnswer.Location = New System.Drawing.Point(265, 70)
        Me.lblAnswer.Name = "lblAnswer"
        Me.lblAnswer.Size = New System.Drawing.Size(40, 40)
        Me.lblAnswer.TabIndex = 0
        Me.lblAnswer.Text = "!!"
        '
        'lblQuestion
        '
        Me.lblQuestion.BackColor = System.Drawing.Color.Transparent
        Me.lblQuestion.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblQuestion.Location = New System.Drawing.Point(70, 75)
        Me.lblQuestion.Name = "lblQuestion"
        Me.lblQuestion.Size = New System.Drawing.Size(170, 32)
        Me.lblQuestion.TabIndex = 1
        Me.lblQuestion.Text = "Hit any key～"
        Me.lblQuestion.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Timer1
        '
        '
        'btnRanking
        '
        Me.btnRanking.Image = CType(resources.GetObject("btnRanking.Image"), System.Drawing.Image)
        Me.btnRanking.Location = New System.Drawing.Point(280, 0)
        Me.btnRanking.Name = "btnRanking"
        Me.btnRanking.Size = New System.Drawing.Size(35, 30)
        Me.btnRanking.TabIndex = 3
        '
        'btnClear
        '
        Me.btnClear.Image = CType(resources.GetObject("btnClear.Image"), System.Drawing.Image)
        Me.btnClear.Location = New System.Drawing.Point(245, 0)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(35, 30)
        Me.btnClear.TabIndex = 2
        '
        'btnGarvoVan
        '
        Me.btnGarvoVan.Image = CType(resources.GetObject("btnGarvoVan.Image"), System.Drawing.Image)
        Me.btnGarvoVan.Location = New System.Drawing.Point(315, 0)
        Me.btnGarvoVan.Name = "btnGarvoVan"
        Me.btnGarvoVan.Size = New System.Drawing.Size(35, 30)
        Me.btnGarvoVan.TabIndex = 4
        '
        'lblShape
        '
        Me.lblShape.BackColor = System.Drawing.Color.Black
        Me.lblShape.Location = New System.Drawing.Point(0, 0)
        Me.lblShape.Name = "lblShape"
        Me.lblShape.Size = New System.Drawing.Size(355, 30)
        Me.lblShape.TabIndex = 7
        '
        'lblMsg
        '
        Me.lblMsg.BackColor = System.Drawing.Color.Transparent
        Me.lblMsg.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMsg.Location = New System.Drawing.Point(55, 120)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(205, 15)
        Me.lblMsg.TabIndex = 8
        Me.lblMsg.Text = "???"
        Me.lblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbMode
        '
        Me.cmbMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMode.Location = New System.Drawing.Point(5, 5)
        Me.cmbMode.Name = "cmbMode"
        Me.cmbMode.Size = New System.Drawing.Size(120, 20)
        Me.cmbMode.TabIndex = 1
        Me.cmbMode.TabStop = False
        '
        'Pic1
        '
        Me.Pic1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pic1.Location = New System.Drawing.Point(15, 40)
        Me.Pic1.Name = "Pic1"
        Me.Pic1.Size = New System.Drawing.Size(320, 15)
        Me.Pic1.TabIndex = 10
        Me.Pic1.TabStop = False
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Black
        Me.lblTitle.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.Location = New System.Drawing.Point(0, 135)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(350, 15)
        Me.lblTitle.TabIndex = 11
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHiScore
        '
        Me.lblHiScore.BackColor = System.Drawing.Color.Black
        Me.lblHiScore.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHiScore.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.lblHiScore.Location = New System.Drawing.Point(205, 10)
        Me.lblHiScore.Name = "lblHiScore"
        Me.lblHiScore.Size = New System.Drawing.Size(30, 15)
        Me.lblHiScore.TabIndex = 12
        Me.lblHiScore.Text = "---"
        '
        'lblHiCaption
        '
        Me.lblHiCaption.BackColor = System.Drawing.Color.Black
        Me.lblHiCaption.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHiCaption.ForeColor = System.Drawing.Color.White
        Me.lblHiCaption.Location = New System.Drawing.Point(140, 10)
        Me.lblHiCaption.Name = "lblHiCaption"
        Me.lblHiCaption.Size = New System.Drawing.Size(60, 15)
        Me.lblHiCaption.TabIndex = 13
        Me.lblHiCaption.Text = "Hi-Score:"
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(350, 150)
        Me.Controls.Add(Me.lblHiCaption)
        Me.Controls.Add(Me.lblHiScore)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.Pic1)
        Me.Controls.Add(Me.cmbMode)
        Me.Controls.Add(Me.lblMsg)
        Me.Controls.Add(Me.btnGarvoVan)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnRanking)
        Me.Controls.Add(Me.lblQuestion)
        Me.Controls.Add(Me.lblAnswer)
        Me.Controls.Add(Me.lblShape)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "計算王２"
        Me.ResumeLayout(False)

    End Sub

End Class
