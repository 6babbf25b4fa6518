<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmResult
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Pic = New System.Windows.Forms.PictureBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblSeikai = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblMin = New System.Windows.Forms.Label
        Me.lbl20 = New System.Windows.Forms.Label
        Me.lbl15 = New System.Windows.Forms.Label
        Me.lbl10 = New System.Windows.Forms.Label
        Me.lbl05 = New System.Windows.Forms.Label
        Me.btnEntry = New System.Windows.Forms.Button
        Me.lblRes = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblST = New System.Windows.Forms.Label
        Me.lblScore = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lblAvTime = New System.Windows.Forms.Label
        Me.lblPace = New System.Windows.Forms.Label
        Me.lblAvSpeed = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lblMinInt = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.lblMaxInt = New System.Windows.Forms.Label
        Me.lblGT = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.lblWeakPoint = New System.Windows.Forms.Label
        Me.lstWrong = New System.Windows.Forms.ListBox
        Me.lblWList = New System.Windows.Forms.Label
        Me.HSBar = New System.Windows.Forms.HScrollBar
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pic
        '
        Me.Pic.BackColor = System.Drawing.Color.White
        Me.Pic.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pic.Location = New System.Drawing.Point(32, 80)
        Me.Pic.Name = "Pic"
        Me.Pic.Size = New System.Drawing.Size(368, 200)
        Me.Pic.TabIndex = 4
        Me.Pic.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Black
        Me.GroupBox1.Controls.Add(Me.lblSeikai)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Location = New System.Drawing.Point(408, 176)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(128, 40)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "正解率"
        '
        'lblSeikai
        '
        Me.lblSeikai.BackColor = System.Drawing.Color.Transparent
        Me.lblSeikai.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSeikai.ForeColor = System.Drawing.Color.White
        Me.lblSeikai.Location = New System.Drawing.Point(0, 16)
        Me.lblSeikai.Name = "lblSeikai"
        Me.lblSeikai.Size = New System.Drawing.Size(128, 20)
        Me.lblSeikai.TabIndex = 12
        Me.lblSeikai.Text = "無効"
        Me.lblSeikai.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.SystemColors.Control
        Me.btnClose.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClose.Location = New System.Drawing.Point(480, 328)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(56, 24)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "閉じる"
        '
        'lblMin
        '
        Me.lblMin.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMin.ForeColor = System.Drawing.Color.White
        Me.lblMin.Location = New System.Drawing.Point(8, 64)
        Me.lblMin.Name = "lblMin"
        Me.lblMin.Size = New System.Drawing.Size(32, 16)
        Me.lblMin.TabIndex = 7
        Me.lblMin.Text = "（秒）"
        '
        'lbl20
        '
        Me.lbl20.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl20.ForeColor = System.Drawing.Color.White
        Me.lbl20.Location = New System.Drawing.Point(8, 80)
        Me.lbl20.Name = "lbl20"
        Me.lbl20.Size = New System.Drawing.Size(32, 8)
        Me.lbl20.TabIndex = 8
        Me.lbl20.Text = "2.0"
        '
        'lbl15
        '
        Me.lbl15.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl15.ForeColor = System.Drawing.Color.White
        Me.lbl15.Location = New System.Drawing.Point(8, 128)
        Me.lbl15.Name = "lbl15"
        Me.lbl15.Size = New System.Drawing.Size(32, 8)
        Me.lbl15.TabIndex = 9
        Me.lbl15.Text = "1.5"
        '
        'lbl10
        '
        Me.lbl10.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl10.ForeColor = System.Drawing.Color.White
        Me.lbl10.Location = New System.Drawing.Point(8, 176)
        Me.lbl10.Name = "lbl10"
        Me.lbl10.Size = New System.Drawing.Size(32, 8)
        Me.lbl10.TabIndex = 10
        Me.lbl10.Text = "1.0"
        '
        'lbl05
        '
        Me.lbl05.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl05.ForeColor = System.Drawing.Color.White
        Me.lbl05.Location = New System.Drawing.Point(8, 224)
        Me.lbl05.Name = "lbl05"
        Me.lbl05.Size = New System.Drawing.Size(32, 8)
        Me.lbl05.TabIndex = 11
        Me.lbl05.Text = "0.5"
        '
        'btnEntry
        '
        Me.btnEntry.BackColor = System.Drawing.SystemColors.Control
        Me.btnEntry.Enabled = False
        Me.btnEntry.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnEntry.Location = New System.Drawing.Point(408, 328)
        Me.btnEntry.Name = "btnEntry"
        Me.btnEntry.Size = New System.Drawing.Size(56, 24)
        Me.btnEntry.TabIndex = 12
        Me.btnEntry.Text = "エントリー"
        '
        'lblRes
        '
        Me.lblRes.BackColor = System.Drawing.Color.Black
        Me.lblRes.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRes.ForeColor = System.Drawing.Color.White
        Me.lblRes.Location = New System.Drawing.Point(8, 16)
        Me.lblRes.Name = "lblRes"
        Me.lblRes.Size = New System.Drawing.Size(144, 20)
        Me.lblRes.TabIndex = 13
        Me.lblRes.Text = "ただいまの結果 >>>"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(8, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(528, 1)
        Me.Label7.TabIndex = 14
        '
        'lblST
        '
        Me.lblST.BackColor = System.Drawing.Color.Black
        Me.lblST.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblST.ForeColor = System.Drawing.Color.White
        Me.lblST.Location = New System.Drawing.Point(392, 16)
        Me.lblST.Name = "lblST"
        Me.lblST.Size = New System.Drawing.Size(64, 20)
        Me.lblST.TabIndex = 15
        Me.lblST.Text = "スコア："
        Me.lblST.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblScore
        '
        Me.lblScore.BackColor = System.Drawing.Color.Black
        Me.lblScore.Font = New System.Drawing.Font("MS UI Gothic", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblScore.ForeColor = System.Drawing.Color.White
        Me.lblScore.Location = New System.Drawing.Point(456, 8)
        Me.lblScore.Name = "lblScore"
        Me.lblScore.Size = New System.Drawing.Size(72, 32)
        Me.lblScore.TabIndex = 16
        Me.lblScore.Text = "0"
        Me.lblScore.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Black
        Me.GroupBox2.Controls.Add(Me.lblAvTime)
        Me.GroupBox2.Controls.Add(Me.lblPace)
        Me.GroupBox2.Controls.Add(Me.lblAvSpeed)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Location = New System.Drawing.Point(408, 224)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(128, 88)
        Me.GroupBox2.TabIndex = 17
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "平均回答速度・時間"
        '
        'lblAvTime
        '
        Me.lblAvTime.BackColor = System.Drawing.Color.Transparent
        Me.lblAvTime.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAvTime.ForeColor = System.Drawing.Color.White
        Me.lblAvTime.Location = New System.Drawing.Point(0, 40)
        Me.lblAvTime.Name = "lblAvTime"
        Me.lblAvTime.Size = New System.Drawing.Size(128, 20)
        Me.lblAvTime.TabIndex = 14
        Me.lblAvTime.Text = "無効"
        Me.lblAvTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPace
        '
        Me.lblPace.BackColor = System.Drawing.Color.Transparent
        Me.lblPace.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPace.ForeColor = System.Drawing.Color.White
        Me.lblPace.Location = New System.Drawing.Point(0, 64)
        Me.lblPace.Name = "lblPace"
        Me.lblPace.Size = New System.Drawing.Size(128, 20)
        Me.lblPace.TabIndex = 13
        Me.lblPace.Text = "無効"
        Me.lblPace.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblAvSpeed
        '
        Me.lblAvSpeed.BackColor = System.Drawing.Color.Transparent
        Me.lblAvSpeed.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAvSpeed.ForeColor = System.Drawing.Color.White
        Me.lblAvSpeed.Location = New System.Drawing.Point(0, 16)
        Me.lblAvSpeed.Name = "lblAvSpeed"
        Me.lblAvSpeed.Size = New System.Drawing.Size(128, 20)
        Me.lblAvSpeed.TabIndex = 12
        Me.lblAvSpeed.Text = "無効"
        Me.lblAvSpeed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Black
        Me.GroupBox3.Controls.Add(Me.lblMinInt)
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        Me.GroupBox3.Location = New System.Drawing.Point(16, 312)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(144, 40)
        Me.GroupBox3.TabIndex = 18
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "最短回答時間"
        '
        'lblMinInt
        '
        Me.lblMinInt.BackColor = System.Drawing.Color.Transparent
        Me.lblMinInt.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMinInt.ForeColor = System.Drawing.Color.White
        Me.lblMinInt.Location = New System.Drawing.Point(8, 18)
        Me.lblMinInt.Name = "lblMinInt"
        Me.lblMinInt.Size = New System.Drawing.Size(136, 20)
        Me.lblMinInt.TabIndex = 12
        Me.lblMinInt.Text = "無効"
        Me.lblMinInt.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Black
        Me.GroupBox4.Controls.Add(Me.lblMaxInt)
        Me.GroupBox4.ForeColor = System.Drawing.Color.White
        Me.GroupBox4.Location = New System.Drawing.Point(168, 312)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(144, 40)
        Me.GroupBox4.TabIndex = 19
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "最長回答時間"
        '
        'lblMaxInt
        '
        Me.lblMaxInt.BackColor = System.Drawing.Color.Transparent
        Me.lblMaxInt.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMaxInt.ForeColor = System.Drawing.Color.White
        Me.lblMaxInt.Location = New System.Drawing.Point(8, 18)
        Me.lblMaxInt.Name = "lblMaxInt"
        Me.lblMaxInt.Size = New System.Drawing.Size(136, 20)
        Me.lblMaxInt.TabIndex = 12
        Me.lblMaxInt.Text = "無効"
        Me.lblMaxInt.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblGT
        '
        Me.lblGT.BackColor = System.Drawing.Color.Black
        Me.lblGT.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblGT.ForeColor = System.Drawing.Color.White
        Me.lblGT.Location = New System.Drawing.Point(136, 56)
        Me.lblGT.Name = "lblGT"
        Me.lblGT.Size = New System.Drawing.Size(144, 16)
        Me.lblGT.TabIndex = 20
        Me.lblGT.Text = "1問あたりの所要時間の推移"
        Me.lblGT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Black
        Me.GroupBox5.Controls.Add(Me.lblWeakPoint)
        Me.GroupBox5.ForeColor = System.Drawing.Color.White
        Me.GroupBox5.Location = New System.Drawing.Point(320, 312)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(80, 40)
        Me.GroupBox5.TabIndex = 21
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "苦手な演算"
        '
        'lblWeakPoint
        '
        Me.lblWeakPoint.BackColor = System.Drawing.Color.Transparent
        Me.lblWeakPoint.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblWeakPoint.ForeColor = System.Drawing.Color.White
        Me.lblWeakPoint.Location = New System.Drawing.Point(0, 18)
        Me.lblWeakPoint.Name = "lblWeakPoint"
        Me.lblWeakPoint.Size = New System.Drawing.Size(80, 20)
        Me.lblWeakPoint.TabIndex = 12
        Me.lblWeakPoint.Text = "無効"
        Me.lblWeakPoint.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lstWrong
        '
        Me.lstWrong.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstWrong.ItemHeight = 12
        Me.lstWrong.Location = New System.Drawing.Point(408, 80)
        Me.lstWrong.Name = "lstWrong"
        Me.lstWrong.Size = New System.Drawing.Size(128, 88)
        Me.lstWrong.TabIndex = 22
        '
        'lblWList
        '
        Me.lblWList.BackColor = System.Drawing.Color.Black
        Me.lblWList.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblWList.ForeColor = System.Drawing.Color.White
        Me.lblWList.Location = New System.Drawing.Point(408, 56)
        Me.lblWList.Name = "lblWList"
        Me.lblWList.Size = New System.Drawing.Size(128, 16)
        Me.lblWList.TabIndex = 23
        Me.lblWList.Text = "- 間違いリスト -"
        Me.lblWList.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'HSBar
        '
        Me.HSBar.Location = New System.Drawing.Point(32, 280)
        Me.HSBar.Name = "HSBar"
        Me.HSBar.Size = New System.Drawing.Size(369, 16)
        Me.HSBar.TabIndex = 24
        '
        'frmResult
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(546, 362)
        Me.ControlBox = False
        Me.Controls.Add(Me.HSBar)
        Me.Controls.Add(Me.lblWList)
        Me.Controls.Add(Me.lstWrong)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.lblGT)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.lblScore)
        Me.Controls.Add(Me.lblST)
        Me.Controls.Add(Me.lblRes)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnEntry)
        Me.Controls.Add(Me.Pic)
        Me.Controls.Add(Me.lbl05)
        Me.Controls.Add(Me.lbl10)
        Me.Controls.Add(Me.lbl15)
        Me.Controls.Add(Me.lbl20)
        Me.Controls.Add(Me.lblMin)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmResult"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Pic As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblSeikai As System.Windows.Forms.Label
    Friend WithEvents btnEntry As System.Windows.Forms.Button

    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblScore As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblAvSpeed As System.Windows.Forms.Label
    Friend WithEvents lbl15 As System.Windows.Forms.Label
    Friend WithEvents lblPace As System.Windows.Forms.Label
    Friend WithEvents lblAvTime As System.Windows.Forms.Label
    Friend WithEvents lblMinInt As System.Windows.Forms.Label
    Friend WithEvents lblMaxInt As System.Windows.Forms.Label
    Friend WithEvents lblWeakPoint As System.Windows.Forms.Label
    Friend WithEvents lstWrong As System.Windows.Forms.ListBox
    Friend WithEvents HSBar As System.Windows.Forms.HScrollBar
    Friend WithEvents lblMin As System.Windows.Forms.Label
    Friend WithEvents lbl20 As System.Windows.Forms.Label
    Friend WithEvents lbl10 As System.Windows.Forms.Label
    Friend WithEvents lbl05 As System.Windows.Forms.Label
    Friend WithEvents lblRes As System.Windows.Forms.Label
    Friend WithEvents lblST As System.Windows.Forms.Label
    Friend WithEvents lblGT As System.Windows.Forms.Label
    Friend WithEvents lblWList As System.Windows.Forms.Label
End Class
