<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.L_PictureBox = New System.Windows.Forms.PictureBox()
        Me.R_PictureBox = New System.Windows.Forms.PictureBox()
        Me.NewGameButton = New System.Windows.Forms.Button()
        Me.L_Label = New System.Windows.Forms.Label()
        Me.R_Label = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Gp_L_Label = New System.Windows.Forms.Label()
        Me.Gp_R_Label = New System.Windows.Forms.Label()
        Me.RED_ModosuButton = New System.Windows.Forms.Button()
        Me.BLUE_ModosuButton = New System.Windows.Forms.Button()
        Me.FirstGameButton = New System.Windows.Forms.Button()
        Me.L_SV_Label = New System.Windows.Forms.Label()
        Me.R_SV_Label = New System.Windows.Forms.Label()
        Me.RadioB_Game5 = New System.Windows.Forms.RadioButton()
        Me.RadioB_Game7 = New System.Windows.Forms.RadioButton()
        Me.Change_end_Button = New System.Windows.Forms.Button()
        CType(Me.L_PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.R_PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'L_PictureBox
        '
        Me.L_PictureBox.BackColor = System.Drawing.Color.Red
        Me.L_PictureBox.Location = New System.Drawing.Point(15, 20)
        Me.L_PictureBox.Name = "L_PictureBox"
        Me.L_PictureBox.Size = New System.Drawing.Size(296, 276)
        Me.L_PictureBox.TabIndex = 0
        Me.L_PictureBox.TabStop = False
        '
        'R_PictureBox
        '
        Me.R_PictureBox.BackColor = System.Drawing.Color.Blue
        Me.R_PictureBox.Location = New System.Drawing.Point(459, 20)
        Me.R_PictureBox.Name = "R_PictureBox"
        Me.R_PictureBox.Size = New System.Drawing.Size(291, 276)
        Me.R_PictureBox.TabIndex = 1
        Me.R_PictureBox.TabStop = False
        '
        'NewGameButton
        '
        Me.NewGameButton.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NewGameButton.Location = New System.Drawing.Point(15, 354)
        Me.NewGameButton.Name = "NewGameButton"
        Me.NewGameButton.Size = New System.Drawing.Size(131, 32)
        Me.NewGameButton.TabIndex = 2
        Me.NewGameButton.Text = "ニューゲーム"
        Me.NewGameButton.UseVisualStyleBackColor = True
        '
        'L_Label
        '
        Me.L_Label.AutoSize = True
        Me.L_Label.BackColor = System.Drawing.Color.Red
        Me.L_Label.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 150.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.L_Label.ForeColor = System.Drawing.Color.White
        Me.L_Label.Location = New System.Drawing.Point(22, 55)
        Me.L_Label.Name = "L_Label"
        Me.L_Label.Size = New System.Drawing.Size(184, 200)
        Me.L_Label.TabIndex = 3
        Me.L_Label.Text = "0"
        '
        'R_Label
        '
        Me.R_Label.AutoSize = True
        Me.R_Label.BackColor = System.Drawing.Color.Blue
        Me.R_Label.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 150.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.R_Label.ForeColor = System.Drawing.Color.White
        Me.R_Label.Location = New System.Drawing.Point(466, 55)
        Me.R_Label.Name = "R_Label"
        Me.R_Label.Size = New System.Drawing.Size(184, 200)
        Me.R_Label.TabIndex = 4
        Me.R_Label.Text = "0"
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Red
        Me.Button2.Location = New System.Drawing.Point(15, 302)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(97, 44)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "もどす"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("ＭＳ ゴシック", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Blue
        Me.Button3.Location = New System.Drawing.Point(641, 302)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(109, 44)
        Me.Button3.TabIndex = 6
        Me.Button3.Text = "もどす"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Gp_L_Label
        '
        Me.Gp_L_Label.AutoSize = True
        Me.Gp_L_Label.BackColor = System.Drawing.Color.Red
        Me.Gp_L_Label.Font = New System.Drawing.Font("ＭＳ ゴシック", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Gp_L_Label.ForeColor = System.Drawing.Color.White
        Me.Gp_L_Label.Location = New System.Drawing.Point(317, 20)
        Me.Gp_L_Label.Name = "Gp_L_Label"
        Me.Gp_L_Label.Size = New System.Drawing.Size(60, 64)
        Me.Gp_L_Label.TabIndex = 7
        Me.Gp_L_Label.Text = "0"
        '
        'Gp_R_Label
        '
        Me.Gp_R_Label.AutoSize = True
        Me.Gp_R_Label.BackColor = System.Drawing.Color.Blue
        Me.Gp_R_Label.Font = New System.Drawing.Font("ＭＳ ゴシック", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Gp_R_Label.ForeColor = System.Drawing.Color.White
        Me.Gp_R_Label.Location = New System.Drawing.Point(393, 20)
        Me.Gp_R_Label.Name = "Gp_R_Label"
        Me.Gp_R_Label.Size = New System.Drawing.Size(60, 64)
        Me.Gp_R_Label.TabIndex = 8
        Me.Gp_R_Label.Text = "0"
        '
        'RED_ModosuButton
        '
        Me.RED_ModosuButton.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RED_ModosuButton.Location = New System.Drawing.Point(317, 98)
        Me.RED_ModosuButton.Name = "RED_ModosuButton"
        Me.RED_ModosuButton.Size = New System.Drawing.Size(60, 23)
        Me.RED_ModosuButton.TabIndex = 9
        Me.RED_ModosuButton.Text = "もどす"
        Me.RED_ModosuButton.UseVisualStyleBackColor = True
        '
        'BLUE_ModosuButton
        '
        Me.BLUE_ModosuButton.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BLUE_ModosuButton.Location = New System.Drawing.Point(394, 98)
        Me.BLUE_ModosuButton.Name = "BLUE_ModosuButton"
        Me.BLUE_ModosuButton.Size = New System.Drawing.Size(59, 23)
        Me.BLUE_ModosuButton.TabIndex = 10
        Me.BLUE_ModosuButton.Text = "もどす"
        Me.BLUE_ModosuButton.UseVisualStyleBackColor = True
        '
        'FirstGameButton
        '
        Me.FirstGameButton.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FirstGameButton.Location = New System.Drawing.Point(317, 354)
        Me.FirstGameButton.Name = "FirstGameButton"
        Me.FirstGameButton.Size = New System.Drawing.Size(146, 32)
        Me.FirstGameButton.TabIndex = 11
        Me.FirstGameButton.Text = "ファーストゲーム"
        Me.FirstGameButton.UseVisualStyleBackColor = True
        '
        'L_SV_Label
        '
        Me.L_SV_Label.AutoSize = True
        Me.L_SV_Label.Font = New System.Drawing.Font("ＭＳ ゴシック", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.L_SV_Label.ForeColor = System.Drawing.Color.Red
        Me.L_SV_Label.Location = New System.Drawing.Point(321, 236)
        Me.L_SV_Label.Name = "L_SV_Label"
        Me.L_SV_Label.Size = New System.Drawing.Size(55, 37)
        Me.L_SV_Label.TabIndex = 13
        Me.L_SV_Label.Text = "●"
        '
        'R_SV_Label
        '
        Me.R_SV_Label.AutoSize = True
        Me.R_SV_Label.Font = New System.Drawing.Font("ＭＳ ゴシック", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.R_SV_Label.Location = New System.Drawing.Point(397, 236)
        Me.R_SV_Label.Name = "R_SV_Label"
        Me.R_SV_Label.Size = New System.Drawing.Size(55, 37)
        Me.R_SV_Label.TabIndex = 14
        Me.R_SV_Label.Text = "〇"
        '
        'RadioB_Game5
        '
        Me.RadioB_Game5.AutoSize = True
        Me.RadioB_Game5.Location = New System.Drawing.Point(343, 302)
        Me.RadioB_Game5.Name = "RadioB_Game5"
        Me.RadioB_Game5.Size = New System.Drawing.Size(84, 16)
        Me.RadioB_Game5.TabIndex = 15
        Me.RadioB_Game5.TabStop = True
        Me.RadioB_Game5.Text = "5ゲームマッチ"
        Me.RadioB_Game5.UseVisualStyleBackColor = True
        '
        'RadioB_Game7
        '
        Me.RadioB_Game7.AutoSize = True
        Me.RadioB_Game7.Location = New System.Drawing.Point(343, 324)
        Me.RadioB_Game7.Name = "RadioB_Game7"
        Me.RadioB_Game7.Size = New System.Drawing.Size(84, 16)
        Me.RadioB_Game7.TabIndex = 16
        Me.RadioB_Game7.TabStop = True
        Me.RadioB_Game7.Text = "7ゲームマッチ"
        Me.RadioB_Game7.UseVisualStyleBackColor = True
        '
        'Change_end_Button
        '
        Me.Change_end_Button.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Change_end_Button.Location = New System.Drawing.Point(318, 176)
        Me.Change_end_Button.Name = "Change_end_Button"
        Me.Change_end_Button.Size = New System.Drawing.Size(135, 28)
        Me.Change_end_Button.TabIndex = 17
        Me.Change_end_Button.Text = "チェンジエンド"
        Me.Change_end_Button.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 403)
        Me.Controls.Add(Me.Change_end_Button)
        Me.Controls.Add(Me.RadioB_Game7)
        Me.Controls.Add(Me.RadioB_Game5)
        Me.Controls.Add(Me.R_SV_Label)
        Me.Controls.Add(Me.L_SV_Label)
        Me.Controls.Add(Me.FirstGameButton)
        Me.Controls.Add(Me.BLUE_ModosuButton)
        Me.Controls.Add(Me.RED_ModosuButton)
        Me.Controls.Add(Me.Gp_R_Label)
        Me.Controls.Add(Me.Gp_L_Label)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.R_Label)
        Me.Controls.Add(Me.L_Label)
        Me.Controls.Add(Me.NewGameButton)
        Me.Controls.Add(Me.R_PictureBox)
        Me.Controls.Add(Me.L_PictureBox)
        Me.ForeColor = System.Drawing.Color.Blue
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "PingPongScoreDisplay(フリーソフト)"
        CType(Me.L_PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.R_PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents L_PictureBox As PictureBox
    Friend WithEvents R_PictureBox As PictureBox
    Friend WithEvents NewGameButton As Button
    Friend WithEvents L_Label As Label
    Friend WithEvents R_Label As Label
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Gp_L_Label As Label
    Friend WithEvents Gp_R_Label As Label
    Friend WithEvents RED_ModosuButton As Button
    Friend WithEvents BLUE_ModosuButton As Button
    Friend WithEvents FirstGameButton As Button
    Friend WithEvents L_SV_Label As Label
    Friend WithEvents R_SV_Label As Label
    Friend WithEvents RadioB_Game5 As RadioButton
    Friend WithEvents RadioB_Game7 As RadioButton
    Friend WithEvents Change_end_Button As Button
End Class
