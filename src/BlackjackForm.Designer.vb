Partial Class BlackjackForm
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents LeftP1a As System.Windows.Forms.PictureBox
    Friend WithEvents StandButton As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents BankAmount As System.Windows.Forms.TextBox
    Friend WithEvents HitDealButton As System.Windows.Forms.Button
    Friend WithEvents NametagP1 As System.Windows.Forms.Label
    Friend WithEvents NameEntry As System.Windows.Forms.TextBox
    Friend WithEvents GoButton As System.Windows.Forms.Button
    Friend WithEvents InfoLabel As System.Windows.Forms.Label
    Friend WithEvents DealersHiddenCard As System.Windows.Forms.PictureBox
    Friend WithEvents HitButton2 As System.Windows.Forms.Button
    Friend WithEvents HitButton3 As System.Windows.Forms.Button
    Friend WithEvents HitButton4 As System.Windows.Forms.Button
    Friend WithEvents HitButton5 As System.Windows.Forms.Button
    Friend WithEvents HitButton6 As System.Windows.Forms.Button
    Friend WithEvents HitButton7 As System.Windows.Forms.Button
    Friend WithEvents HitButton8 As System.Windows.Forms.Button
    Friend WithEvents NextDealButton As System.Windows.Forms.Button
    Friend WithEvents ExitButton As System.Windows.Forms.Button
    Friend WithEvents DealerLabel As System.Windows.Forms.Label
    Friend WithEvents BetBox As System.Windows.Forms.ComboBox
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents CardPa As System.Windows.Forms.PictureBox
    Friend WithEvents CardPb As System.Windows.Forms.PictureBox
    Friend WithEvents CardPc As System.Windows.Forms.PictureBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents CardPd As System.Windows.Forms.PictureBox
    Friend WithEvents CardPe As System.Windows.Forms.PictureBox
    Friend WithEvents CardPf As System.Windows.Forms.PictureBox
    Friend WithEvents CardPg As System.Windows.Forms.PictureBox
    Friend WithEvents CardPh As System.Windows.Forms.PictureBox
    Friend WithEvents CardDa As System.Windows.Forms.PictureBox
    Friend WithEvents CardDb As System.Windows.Forms.PictureBox
    Friend WithEvents CardDc As System.Windows.Forms.PictureBox
    Friend WithEvents CardDd As System.Windows.Forms.PictureBox
    Friend WithEvents CardDe As System.Windows.Forms.PictureBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(BlackjackForm))
        Me.LeftP1a = New System.Windows.Forms.PictureBox
        Me.HitDealButton = New System.Windows.Forms.Button
        Me.StandButton = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.BankAmount = New System.Windows.Forms.TextBox
        Me.NametagP1 = New System.Windows.Forms.Label
        Me.NameEntry = New System.Windows.Forms.TextBox
        Me.GoButton = New System.Windows.Forms.Button
        Me.DealerLabel = New System.Windows.Forms.Label
        Me.InfoLabel = New System.Windows.Forms.Label
        Me.CancelButton = New System.Windows.Forms.Button
        Me.DealersHiddenCard = New System.Windows.Forms.PictureBox
        Me.HitButton2 = New System.Windows.Forms.Button
        Me.HitButton3 = New System.Windows.Forms.Button
        Me.HitButton4 = New System.Windows.Forms.Button
        Me.HitButton5 = New System.Windows.Forms.Button
        Me.HitButton6 = New System.Windows.Forms.Button
        Me.HitButton7 = New System.Windows.Forms.Button
        Me.HitButton8 = New System.Windows.Forms.Button
        Me.NextDealButton = New System.Windows.Forms.Button
        Me.ExitButton = New System.Windows.Forms.Button
        Me.BetBox = New System.Windows.Forms.ComboBox
        Me.CardPa = New System.Windows.Forms.PictureBox
        Me.CardPb = New System.Windows.Forms.PictureBox
        Me.CardPc = New System.Windows.Forms.PictureBox
        Me.CardPd = New System.Windows.Forms.PictureBox
        Me.CardPe = New System.Windows.Forms.PictureBox
        Me.CardPf = New System.Windows.Forms.PictureBox
        Me.CardPg = New System.Windows.Forms.PictureBox
        Me.CardPh = New System.Windows.Forms.PictureBox
        Me.CardDa = New System.Windows.Forms.PictureBox
        Me.CardDb = New System.Windows.Forms.PictureBox
        Me.CardDc = New System.Windows.Forms.PictureBox
        Me.CardDd = New System.Windows.Forms.PictureBox
        Me.CardDe = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'LeftP1a
        '
        Me.LeftP1a.BackColor = System.Drawing.Color.DarkGreen
        Me.LeftP1a.Location = New System.Drawing.Point(2, 152)
        Me.LeftP1a.Name = "LeftP1a"
        Me.LeftP1a.Size = New System.Drawing.Size(8, 96)
        Me.LeftP1a.TabIndex = 2
        Me.LeftP1a.TabStop = False
        '
        'HitDealButton
        '
        Me.HitDealButton.BackColor = System.Drawing.Color.ForestGreen
        Me.HitDealButton.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.HitDealButton.Location = New System.Drawing.Point(168, 260)
        Me.HitDealButton.Name = "HitDealButton"
        Me.HitDealButton.Size = New System.Drawing.Size(88, 25)
        Me.HitDealButton.TabIndex = 49
        Me.HitDealButton.Text = "» HIT «"
        '
        'StandButton
        '
        Me.StandButton.BackColor = System.Drawing.Color.ForestGreen
        Me.StandButton.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.StandButton.Location = New System.Drawing.Point(288, 260)
        Me.StandButton.Name = "StandButton"
        Me.StandButton.Size = New System.Drawing.Size(88, 25)
        Me.StandButton.TabIndex = 49
        Me.StandButton.Text = "STAND"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.DarkGreen
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label13.Location = New System.Drawing.Point(14, 260)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(69, 23)
        Me.Label13.TabIndex = 51
        Me.Label13.Text = "Your Bet $"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.DarkGreen
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label14.Location = New System.Drawing.Point(-1, 291)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(54, 23)
        Me.Label14.TabIndex = 51
        Me.Label14.Text = "Bank $"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BankAmount
        '
        Me.BankAmount.BackColor = System.Drawing.Color.ForestGreen
        Me.BankAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BankAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BankAmount.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.BankAmount.Location = New System.Drawing.Point(55, 294)
        Me.BankAmount.Name = "BankAmount"
        Me.BankAmount.Size = New System.Drawing.Size(94, 20)
        Me.BankAmount.TabIndex = 50
        Me.BankAmount.Text = "0"
        Me.BankAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'NametagP1
        '
        Me.NametagP1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NametagP1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.NametagP1.Location = New System.Drawing.Point(151, 293)
        Me.NametagP1.Name = "NametagP1"
        Me.NametagP1.Size = New System.Drawing.Size(244, 22)
        Me.NametagP1.TabIndex = 104
        Me.NametagP1.Text = "Player Name"
        Me.NametagP1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NameEntry
        '
        Me.NameEntry.AccessibleRole = System.Windows.Forms.AccessibleRole.Text
        Me.NameEntry.Location = New System.Drawing.Point(156, 320)
        Me.NameEntry.Name = "NameEntry"
        Me.NameEntry.Size = New System.Drawing.Size(234, 20)
        Me.NameEntry.TabIndex = 1
        Me.NameEntry.Text = "player1"
        Me.NameEntry.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GoButton
        '
        Me.GoButton.BackColor = System.Drawing.Color.ForestGreen
        Me.GoButton.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.GoButton.Location = New System.Drawing.Point(399, 318)
        Me.GoButton.Name = "GoButton"
        Me.GoButton.Size = New System.Drawing.Size(41, 25)
        Me.GoButton.TabIndex = 2
        Me.GoButton.Text = "Go"
        '
        'DealerLabel
        '
        Me.DealerLabel.BackColor = System.Drawing.Color.DarkGreen
        Me.DealerLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DealerLabel.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.DealerLabel.Location = New System.Drawing.Point(10, 5)
        Me.DealerLabel.Name = "DealerLabel"
        Me.DealerLabel.Size = New System.Drawing.Size(48, 23)
        Me.DealerLabel.TabIndex = 51
        Me.DealerLabel.Text = "Dealer"
        Me.DealerLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'InfoLabel
        '
        Me.InfoLabel.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InfoLabel.ForeColor = System.Drawing.Color.White
        Me.InfoLabel.Location = New System.Drawing.Point(394, 7)
        Me.InfoLabel.Name = "InfoLabel"
        Me.InfoLabel.Size = New System.Drawing.Size(200, 160)
        Me.InfoLabel.TabIndex = 107
        '
        'CancelButton
        '
        Me.CancelButton.BackColor = System.Drawing.Color.ForestGreen
        Me.CancelButton.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.CancelButton.Location = New System.Drawing.Point(447, 318)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(56, 25)
        Me.CancelButton.TabIndex = 3
        Me.CancelButton.Text = "Cancel"
        '
        'DealersHiddenCard
        '
        Me.DealersHiddenCard.Image = CType(resources.GetObject("DealersHiddenCard.Image"), System.Drawing.Image)
        Me.DealersHiddenCard.Location = New System.Drawing.Point(91, 33)
        Me.DealersHiddenCard.Name = "DealersHiddenCard"
        Me.DealersHiddenCard.Size = New System.Drawing.Size(59, 77)
        Me.DealersHiddenCard.TabIndex = 201
        Me.DealersHiddenCard.TabStop = False
        '
        'HitButton2
        '
        Me.HitButton2.BackColor = System.Drawing.Color.ForestGreen
        Me.HitButton2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.HitButton2.Location = New System.Drawing.Point(168, 260)
        Me.HitButton2.Name = "HitButton2"
        Me.HitButton2.Size = New System.Drawing.Size(88, 25)
        Me.HitButton2.TabIndex = 202
        Me.HitButton2.Text = "» HIT «"
        '
        'HitButton3
        '
        Me.HitButton3.BackColor = System.Drawing.Color.ForestGreen
        Me.HitButton3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.HitButton3.Location = New System.Drawing.Point(168, 260)
        Me.HitButton3.Name = "HitButton3"
        Me.HitButton3.Size = New System.Drawing.Size(88, 25)
        Me.HitButton3.TabIndex = 203
        Me.HitButton3.Text = "» HIT «"
        '
        'HitButton4
        '
        Me.HitButton4.BackColor = System.Drawing.Color.ForestGreen
        Me.HitButton4.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.HitButton4.Location = New System.Drawing.Point(168, 260)
        Me.HitButton4.Name = "HitButton4"
        Me.HitButton4.Size = New System.Drawing.Size(88, 25)
        Me.HitButton4.TabIndex = 204
        Me.HitButton4.Text = "» HIT «"
        '
        'HitButton5
        '
        Me.HitButton5.BackColor = System.Drawing.Color.ForestGreen
        Me.HitButton5.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.HitButton5.Location = New System.Drawing.Point(168, 260)
        Me.HitButton5.Name = "HitButton5"
        Me.HitButton5.Size = New System.Drawing.Size(88, 25)
        Me.HitButton5.TabIndex = 205
        Me.HitButton5.Text = "» HIT «"
        '
        'HitButton6
        '
        Me.HitButton6.BackColor = System.Drawing.Color.ForestGreen
        Me.HitButton6.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.HitButton6.Location = New System.Drawing.Point(168, 260)
        Me.HitButton6.Name = "HitButton6"
        Me.HitButton6.Size = New System.Drawing.Size(88, 25)
        Me.HitButton6.TabIndex = 206
        Me.HitButton6.Text = "» HIT «"
        '
        'HitButton7
        '
        Me.HitButton7.BackColor = System.Drawing.Color.ForestGreen
        Me.HitButton7.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.HitButton7.Location = New System.Drawing.Point(168, 260)
        Me.HitButton7.Name = "HitButton7"
        Me.HitButton7.Size = New System.Drawing.Size(88, 25)
        Me.HitButton7.TabIndex = 207
        Me.HitButton7.Text = "» HIT «"
        '
        'HitButton8
        '
        Me.HitButton8.BackColor = System.Drawing.Color.ForestGreen
        Me.HitButton8.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.HitButton8.Location = New System.Drawing.Point(168, 260)
        Me.HitButton8.Name = "HitButton8"
        Me.HitButton8.Size = New System.Drawing.Size(88, 25)
        Me.HitButton8.TabIndex = 208
        Me.HitButton8.Text = "» HIT «"
        '
        'NextDealButton
        '
        Me.NextDealButton.BackColor = System.Drawing.Color.ForestGreen
        Me.NextDealButton.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.NextDealButton.Location = New System.Drawing.Point(168, 260)
        Me.NextDealButton.Name = "NextDealButton"
        Me.NextDealButton.Size = New System.Drawing.Size(88, 25)
        Me.NextDealButton.TabIndex = 208
        Me.NextDealButton.Text = "» BET «"
        '
        'ExitButton
        '
        Me.ExitButton.BackColor = System.Drawing.Color.ForestGreen
        Me.ExitButton.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExitButton.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ExitButton.Location = New System.Drawing.Point(595, 5)
        Me.ExitButton.Name = "ExitButton"
        Me.ExitButton.Size = New System.Drawing.Size(41, 20)
        Me.ExitButton.TabIndex = 49
        Me.ExitButton.Text = "Exit"
        Me.ExitButton.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'BetBox
        '
        Me.BetBox.BackColor = System.Drawing.Color.ForestGreen
        Me.BetBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BetBox.ForeColor = System.Drawing.Color.White
        Me.BetBox.Items.AddRange(New Object() {"10", "20", "30", "40", "50", "90"})
        Me.BetBox.Location = New System.Drawing.Point(88, 262)
        Me.BetBox.Name = "BetBox"
        Me.BetBox.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.BetBox.Size = New System.Drawing.Size(58, 21)
        Me.BetBox.TabIndex = 210
        Me.BetBox.Text = "10"
        '
        'CardPa
        '
        Me.CardPa.Image = CType(resources.GetObject("CardPa.Image"), System.Drawing.Image)
        Me.CardPa.Location = New System.Drawing.Point(10, 172)
        Me.CardPa.Name = "CardPa"
        Me.CardPa.Size = New System.Drawing.Size(59, 77)
        Me.CardPa.TabIndex = 211
        Me.CardPa.TabStop = False
        '
        'CardPb
        '
        Me.CardPb.Image = CType(resources.GetObject("CardPb.Image"), System.Drawing.Image)
        Me.CardPb.Location = New System.Drawing.Point(90, 172)
        Me.CardPb.Name = "CardPb"
        Me.CardPb.Size = New System.Drawing.Size(59, 77)
        Me.CardPb.TabIndex = 211
        Me.CardPb.TabStop = False
        '
        'CardPc
        '
        Me.CardPc.Image = CType(resources.GetObject("CardPc.Image"), System.Drawing.Image)
        Me.CardPc.Location = New System.Drawing.Point(170, 172)
        Me.CardPc.Name = "CardPc"
        Me.CardPc.Size = New System.Drawing.Size(59, 77)
        Me.CardPc.TabIndex = 212
        Me.CardPc.TabStop = False
        '
        'CardPd
        '
        Me.CardPd.Image = CType(resources.GetObject("CardPd.Image"), System.Drawing.Image)
        Me.CardPd.Location = New System.Drawing.Point(250, 172)
        Me.CardPd.Name = "CardPd"
        Me.CardPd.Size = New System.Drawing.Size(59, 77)
        Me.CardPd.TabIndex = 213
        Me.CardPd.TabStop = False
        '
        'CardPe
        '
        Me.CardPe.Image = CType(resources.GetObject("CardPe.Image"), System.Drawing.Image)
        Me.CardPe.Location = New System.Drawing.Point(330, 172)
        Me.CardPe.Name = "CardPe"
        Me.CardPe.Size = New System.Drawing.Size(59, 77)
        Me.CardPe.TabIndex = 214
        Me.CardPe.TabStop = False
        '
        'CardPf
        '
        Me.CardPf.Image = CType(resources.GetObject("CardPf.Image"), System.Drawing.Image)
        Me.CardPf.Location = New System.Drawing.Point(410, 172)
        Me.CardPf.Name = "CardPf"
        Me.CardPf.Size = New System.Drawing.Size(59, 77)
        Me.CardPf.TabIndex = 215
        Me.CardPf.TabStop = False
        '
        'CardPg
        '
        Me.CardPg.Image = CType(resources.GetObject("CardPg.Image"), System.Drawing.Image)
        Me.CardPg.Location = New System.Drawing.Point(490, 172)
        Me.CardPg.Name = "CardPg"
        Me.CardPg.Size = New System.Drawing.Size(59, 77)
        Me.CardPg.TabIndex = 216
        Me.CardPg.TabStop = False
        '
        'CardPh
        '
        Me.CardPh.Image = CType(resources.GetObject("CardPh.Image"), System.Drawing.Image)
        Me.CardPh.Location = New System.Drawing.Point(570, 172)
        Me.CardPh.Name = "CardPh"
        Me.CardPh.Size = New System.Drawing.Size(59, 77)
        Me.CardPh.TabIndex = 217
        Me.CardPh.TabStop = False
        '
        'CardDa
        '
        Me.CardDa.Image = CType(resources.GetObject("CardDa.Image"), System.Drawing.Image)
        Me.CardDa.Location = New System.Drawing.Point(11, 33)
        Me.CardDa.Name = "CardDa"
        Me.CardDa.Size = New System.Drawing.Size(59, 77)
        Me.CardDa.TabIndex = 218
        Me.CardDa.TabStop = False
        '
        'CardDb
        '
        Me.CardDb.Image = CType(resources.GetObject("CardDb.Image"), System.Drawing.Image)
        Me.CardDb.Location = New System.Drawing.Point(91, 33)
        Me.CardDb.Name = "CardDb"
        Me.CardDb.Size = New System.Drawing.Size(59, 77)
        Me.CardDb.TabIndex = 219
        Me.CardDb.TabStop = False
        '
        'CardDc
        '
        Me.CardDc.Image = CType(resources.GetObject("CardDc.Image"), System.Drawing.Image)
        Me.CardDc.Location = New System.Drawing.Point(171, 33)
        Me.CardDc.Name = "CardDc"
        Me.CardDc.Size = New System.Drawing.Size(59, 77)
        Me.CardDc.TabIndex = 220
        Me.CardDc.TabStop = False
        '
        'CardDd
        '
        Me.CardDd.Image = CType(resources.GetObject("CardDd.Image"), System.Drawing.Image)
        Me.CardDd.Location = New System.Drawing.Point(251, 33)
        Me.CardDd.Name = "CardDd"
        Me.CardDd.Size = New System.Drawing.Size(59, 77)
        Me.CardDd.TabIndex = 221
        Me.CardDd.TabStop = False
        '
        'CardDe
        '
        Me.CardDe.Image = CType(resources.GetObject("CardDe.Image"), System.Drawing.Image)
        Me.CardDe.Location = New System.Drawing.Point(331, 33)
        Me.CardDe.Name = "CardDe"
        Me.CardDe.Size = New System.Drawing.Size(59, 77)
        Me.CardDe.TabIndex = 222
        Me.CardDe.TabStop = False
        '
        'BlackjackForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.DarkGreen
        Me.ClientSize = New System.Drawing.Size(643, 351)
        Me.Controls.Add(Me.DealersHiddenCard)
        Me.Controls.Add(Me.CardDe)
        Me.Controls.Add(Me.CardDd)
        Me.Controls.Add(Me.CardDc)
        Me.Controls.Add(Me.CardDb)
        Me.Controls.Add(Me.CardDa)
        Me.Controls.Add(Me.CardPh)
        Me.Controls.Add(Me.CardPg)
        Me.Controls.Add(Me.CardPf)
        Me.Controls.Add(Me.CardPe)
        Me.Controls.Add(Me.CardPd)
        Me.Controls.Add(Me.CardPc)
        Me.Controls.Add(Me.CardPb)
        Me.Controls.Add(Me.CardPa)
        Me.Controls.Add(Me.BetBox)
        Me.Controls.Add(Me.ExitButton)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.GoButton)
        Me.Controls.Add(Me.NameEntry)
        Me.Controls.Add(Me.NametagP1)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.BankAmount)
        Me.Controls.Add(Me.LeftP1a)
        Me.Controls.Add(Me.StandButton)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.DealerLabel)
        Me.Controls.Add(Me.InfoLabel)
        Me.Controls.Add(Me.NextDealButton)
        Me.Controls.Add(Me.HitButton8)
        Me.Controls.Add(Me.HitButton7)
        Me.Controls.Add(Me.HitButton6)
        Me.Controls.Add(Me.HitButton5)
        Me.Controls.Add(Me.HitButton4)
        Me.Controls.Add(Me.HitButton3)
        Me.Controls.Add(Me.HitButton2)
        Me.Controls.Add(Me.HitDealButton)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Name = "BlackjackForm"
        Me.Text = "Lorrafen's Blackjack"
        Me.ResumeLayout(False)

    End Sub

End Class
