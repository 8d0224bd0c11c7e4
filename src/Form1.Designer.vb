<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtolddns = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtoldgate = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtoldsub = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtOldIp = New System.Windows.Forms.TextBox()
        Me.lbloldip = New System.Windows.Forms.Label()
        Me.txtOldName = New System.Windows.Forms.TextBox()
        Me.txtOldGroup = New System.Windows.Forms.TextBox()
        Me.lblOldName = New System.Windows.Forms.Label()
        Me.lblOldGroup = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtnewdns = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtnewgate = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtnewsub = New System.Windows.Forms.TextBox()
        Me.lblnewip = New System.Windows.Forms.Label()
        Me.txtNewIp = New System.Windows.Forms.TextBox()
        Me.txtNewGroup = New System.Windows.Forms.TextBox()
        Me.lblNewName = New System.Windows.Forms.Label()
        Me.txtNewName = New System.Windows.Forms.TextBox()
        Me.lblNewGroup = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtolddns)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtoldgate)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtoldsub)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtOldIp)
        Me.GroupBox1.Controls.Add(Me.lbloldip)
        Me.GroupBox1.Controls.Add(Me.txtOldName)
        Me.GroupBox1.Controls.Add(Me.txtOldGroup)
        Me.GroupBox1.Controls.Add(Me.lblOldName)
        Me.GroupBox1.Controls.Add(Me.lblOldGroup)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(217, 235)
        Me.GroupBox1.TabIndex = 22
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "기존 시스템 정보"
        '
        'txtolddns
        '
        Me.txtolddns.CausesValidation = False
        Me.txtolddns.Enabled = False
        Me.txtolddns.Location = New System.Drawing.Point(96, 200)
        Me.txtolddns.Name = "txtolddns"
        Me.txtolddns.ReadOnly = True
        Me.txtolddns.Size = New System.Drawing.Size(112, 25)
        Me.txtolddns.TabIndex = 28
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(26, 203)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 15)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "DNS"
        '
        'txtoldgate
        '
        Me.txtoldgate.CausesValidation = False
        Me.txtoldgate.Enabled = False
        Me.txtoldgate.Location = New System.Drawing.Point(96, 164)
        Me.txtoldgate.Name = "txtoldgate"
        Me.txtoldgate.ReadOnly = True
        Me.txtoldgate.Size = New System.Drawing.Size(112, 25)
        Me.txtoldgate.TabIndex = 26
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 170)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 15)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "게이트웨이"
        '
        'txtoldsub
        '
        Me.txtoldsub.CausesValidation = False
        Me.txtoldsub.Enabled = False
        Me.txtoldsub.Location = New System.Drawing.Point(96, 133)
        Me.txtoldsub.Name = "txtoldsub"
        Me.txtoldsub.ReadOnly = True
        Me.txtoldsub.Size = New System.Drawing.Size(112, 25)
        Me.txtoldsub.TabIndex = 24
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 136)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 15)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "서브넷"
        '
        'txtOldIp
        '
        Me.txtOldIp.CausesValidation = False
        Me.txtOldIp.Enabled = False
        Me.txtOldIp.Location = New System.Drawing.Point(96, 101)
        Me.txtOldIp.Name = "txtOldIp"
        Me.txtOldIp.ReadOnly = True
        Me.txtOldIp.Size = New System.Drawing.Size(112, 25)
        Me.txtOldIp.TabIndex = 22
        '
        'lbloldip
        '
        Me.lbloldip.AutoSize = True
        Me.lbloldip.Location = New System.Drawing.Point(21, 104)
        Me.lbloldip.Name = "lbloldip"
        Me.lbloldip.Size = New System.Drawing.Size(52, 15)
        Me.lbloldip.TabIndex = 21
        Me.lbloldip.Text = "아이피"
        '
        'txtOldName
        '
        Me.txtOldName.CausesValidation = False
        Me.txtOldName.Enabled = False
        Me.txtOldName.Location = New System.Drawing.Point(96, 28)
        Me.txtOldName.Name = "txtOldName"
        Me.txtOldName.ReadOnly = True
        Me.txtOldName.Size = New System.Drawing.Size(112, 25)
        Me.txtOldName.TabIndex = 20
        '
        'txtOldGroup
        '
        Me.txtOldGroup.CausesValidation = False
        Me.txtOldGroup.Enabled = False
        Me.txtOldGroup.Location = New System.Drawing.Point(96, 63)
        Me.txtOldGroup.Name = "txtOldGroup"
        Me.txtOldGroup.ReadOnly = True
        Me.txtOldGroup.Size = New System.Drawing.Size(112, 25)
        Me.txtOldGroup.TabIndex = 19
        '
        'lblOldName
        '
        Me.lblOldName.AutoSize = True
        Me.lblOldName.Location = New System.Drawing.Point(9, 31)
        Me.lblOldName.Name = "lblOldName"
        Me.lblOldName.Size = New System.Drawing.Size(82, 15)
        Me.lblOldName.TabIndex = 18
        Me.lblOldName.Text = "컴퓨터이름"
        '
        'lblOldGroup
        '
        Me.lblOldGroup.AutoSize = True
        Me.lblOldGroup.Location = New System.Drawing.Point(14, 67)
        Me.lblOldGroup.Name = "lblOldGroup"
        Me.lblOldGroup.Size = New System.Drawing.Size(67, 15)
        Me.lblOldGroup.TabIndex = 17
        Me.lblOldGroup.Text = "작업그룹"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtnewdns)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtnewgate)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtnewsub)
        Me.GroupBox2.Controls.Add(Me.lblnewip)
        Me.GroupBox2.Controls.Add(Me.txtNewIp)
        Me.GroupBox2.Controls.Add(Me.txtNewGroup)
        Me.GroupBox2.Controls.Add(Me.lblNewName)
        Me.GroupBox2.Controls.Add(Me.txtNewName)
        Me.GroupBox2.Controls.Add(Me.lblNewGroup)
        Me.GroupBox2.Location = New System.Drawing.Point(238, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(254, 235)
        Me.GroupBox2.TabIndex = 23
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "새로운 시스템 정보 입력"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(37, 204)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 15)
        Me.Label5.TabIndex = 58
        Me.Label5.Text = "DNS"
        '
        'txtnewdns
        '
        Me.txtnewdns.BackColor = System.Drawing.SystemColors.Window
        Me.txtnewdns.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtnewdns.Location = New System.Drawing.Point(107, 200)
        Me.txtnewdns.Name = "txtnewdns"
        Me.txtnewdns.Size = New System.Drawing.Size(136, 25)
        Me.txtnewdns.TabIndex = 57
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(18, 171)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 15)
        Me.Label4.TabIndex = 56
        Me.Label4.Text = "게이트웨이"
        '
        'txtnewgate
        '
        Me.txtnewgate.BackColor = System.Drawing.SystemColors.Window
        Me.txtnewgate.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtnewgate.Location = New System.Drawing.Point(107, 167)
        Me.txtnewgate.Name = "txtnewgate"
        Me.txtnewgate.Size = New System.Drawing.Size(136, 25)
        Me.txtnewgate.TabIndex = 55
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(29, 140)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 15)
        Me.Label3.TabIndex = 54
        Me.Label3.Text = "서브넷"
        '
        'txtnewsub
        '
        Me.txtnewsub.BackColor = System.Drawing.SystemColors.Window
        Me.txtnewsub.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtnewsub.Location = New System.Drawing.Point(107, 135)
        Me.txtnewsub.Name = "txtnewsub"
        Me.txtnewsub.Size = New System.Drawing.Size(136, 25)
        Me.txtnewsub.TabIndex = 53
        '
        'lblnewip
        '
        Me.lblnewip.AutoSize = True
        Me.lblnewip.Location = New System.Drawing.Point(29, 105)
        Me.lblnewip.Name = "lblnewip"
        Me.lblnewip.Size = New System.Drawing.Size(52, 15)
        Me.lblnewip.TabIndex = 52
        Me.lblnewip.Text = "아이피"
        '
        'txtNewIp
        '
        Me.txtNewIp.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtNewIp.Location = New System.Drawing.Point(107, 101)
        Me.txtNewIp.Name = "txtNewIp"
        Me.txtNewIp.Size = New System.Drawing.Size(136, 25)
        Me.txtNewIp.TabIndex = 51
        '
        'txtNewGroup
        '
        Me.txtNewGroup.BackColor = System.Drawing.SystemColors.Window
        Me.txtNewGroup.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtNewGroup.Location = New System.Drawing.Point(107, 62)
        Me.txtNewGroup.Name = "txtNewGroup"
        Me.txtNewGroup.Size = New System.Drawing.Size(136, 25)
        Me.txtNewGroup.TabIndex = 50
        '
        'lblNewName
        '
        Me.lblNewName.AutoSize = True
        Me.lblNewName.Location = New System.Drawing.Point(14, 33)
        Me.lblNewName.Name = "lblNewName"
        Me.lblNewName.Size = New System.Drawing.Size(82, 15)
        Me.lblNewName.TabIndex = 23
        Me.lblNewName.Text = "컴퓨터이름"
        '
        'txtNewName
        '
        Me.txtNewName.BackColor = System.Drawing.SystemColors.Window
        Me.txtNewName.Font = New System.Drawing.Font("굴림", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.txtNewName.Location = New System.Drawing.Point(107, 27)
        Me.txtNewName.Name = "txtNewName"
        Me.txtNewName.Size = New System.Drawing.Size(136, 25)
        Me.txtNewName.TabIndex = 7
        '
        'lblNewGroup
        '
        Me.lblNewGroup.AutoSize = True
        Me.lblNewGroup.Location = New System.Drawing.Point(18, 69)
        Me.lblNewGroup.Name = "lblNewGroup"
        Me.lblNewGroup.Size = New System.Drawing.Size(72, 15)
        Me.lblNewGroup.TabIndex = 21
        Me.lblNewGroup.Text = "작업 그룹"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Button1.Location = New System.Drawing.Point(11, 255)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(481, 54)
        Me.Button1.TabIndex = 19
        Me.Button1.Text = "컴퓨터 정보 모두 변경하기" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(컴퓨터가 바로 재부팅되니 유의할 것!!)"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(294, 554)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(134, 15)
        Me.LinkLabel1.TabIndex = 21
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "http://homepage.example"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(8, 543)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(276, 15)
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "Copyright 2021 Sample Author all rights reserved"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(294, 534)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(198, 15)
        Me.LinkLabel2.TabIndex = 31
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "https://blog.example/"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(12, 339)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(374, 47)
        Me.Button4.TabIndex = 32
        Me.Button4.Text = "아이피(서브넷,게이트,DNS)만 설정하기 (재부팅X)"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(407, 339)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(85, 47)
        Me.Button5.TabIndex = 33
        Me.Button5.Text = "기본값" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "일괄입력"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(12, 410)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(374, 47)
        Me.Button3.TabIndex = 34
        Me.Button3.Text = "DHCP만 설정하기 (재부팅 X)"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(12, 463)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(374, 47)
        Me.Button2.TabIndex = 35
        Me.Button2.Text = "컴퓨터이름 + 작업그룹 + DHCP로 설정하기" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(컴퓨터가 바로 재부팅되니 유의할 것!!)"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(407, 410)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(85, 47)
        Me.Button6.TabIndex = 36
        Me.Button6.Text = "네트워크" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "연결창"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(407, 463)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(85, 47)
        Me.Button7.TabIndex = 37
        Me.Button7.Text = "새로고침"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(504, 574)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.Text = "컴퓨터 정보 변경 (Ver 2.0)"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtOldName As System.Windows.Forms.TextBox
    Friend WithEvents txtOldGroup As System.Windows.Forms.TextBox
    Friend WithEvents lblOldName As System.Windows.Forms.Label
    Friend WithEvents lblOldGroup As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblNewName As System.Windows.Forms.Label
    Friend WithEvents txtNewName As System.Windows.Forms.TextBox
    Friend WithEvents lblNewGroup As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtNewGroup As System.Windows.Forms.TextBox
    Friend WithEvents txtOldIp As System.Windows.Forms.TextBox
    Friend WithEvents lbloldip As System.Windows.Forms.Label
    Friend WithEvents lblnewip As System.Windows.Forms.Label
    Friend WithEvents txtNewIp As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents txtoldgate As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtoldsub As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtnewgate As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtnewsub As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtnewdns As System.Windows.Forms.TextBox
    Friend WithEvents txtolddns As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button

End Class
