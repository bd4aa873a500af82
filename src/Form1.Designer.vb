<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.pbar = New System.Windows.Forms.ProgressBar
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.cmp_cman = New System.Windows.Forms.TextBox
        Me.cmp_cads = New System.Windows.Forms.TextBox
        Me.cmp_email = New System.Windows.Forms.TextBox
        Me.cmp_cname = New System.Windows.Forms.TextBox
        Me.cmp_fax = New System.Windows.Forms.TextBox
        Me.cmp_tel2 = New System.Windows.Forms.TextBox
        Me.cmp_tel1 = New System.Windows.Forms.TextBox
        Me.cmp_eman = New System.Windows.Forms.TextBox
        Me.cmp_eads3 = New System.Windows.Forms.TextBox
        Me.cmp_eads2 = New System.Windows.Forms.TextBox
        Me.cmp_eads1 = New System.Windows.Forms.TextBox
        Me.cmp_eads = New System.Windows.Forms.TextBox
        Me.cmp_ename = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pbar
        '
        Me.pbar.Location = New System.Drawing.Point(12, 13)
        Me.pbar.Name = "pbar"
        Me.pbar.Size = New System.Drawing.Size(206, 23)
        Me.pbar.TabIndex = 0
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnOK)
        Me.Panel1.Controls.Add(Me.cmp_cman)
        Me.Panel1.Controls.Add(Me.cmp_cads)
        Me.Panel1.Controls.Add(Me.cmp_email)
        Me.Panel1.Controls.Add(Me.cmp_cname)
        Me.Panel1.Controls.Add(Me.cmp_fax)
        Me.Panel1.Controls.Add(Me.cmp_tel2)
        Me.Panel1.Controls.Add(Me.cmp_tel1)
        Me.Panel1.Controls.Add(Me.cmp_eman)
        Me.Panel1.Controls.Add(Me.cmp_eads3)
        Me.Panel1.Controls.Add(Me.cmp_eads2)
        Me.Panel1.Controls.Add(Me.cmp_eads1)
        Me.Panel1.Controls.Add(Me.cmp_eads)
        Me.Panel1.Controls.Add(Me.cmp_ename)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(632, 460)
        Me.Panel1.TabIndex = 1
        Me.Panel1.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(550, 430)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 32
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(469, 430)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 31
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'cmp_cman
        '
        Me.cmp_cman.Location = New System.Drawing.Point(147, 399)
        Me.cmp_cman.Name = "cmp_cman"
        Me.cmp_cman.Size = New System.Drawing.Size(479, 27)
        Me.cmp_cman.TabIndex = 13
        '
        'cmp_cads
        '
        Me.cmp_cads.Location = New System.Drawing.Point(147, 366)
        Me.cmp_cads.Name = "cmp_cads"
        Me.cmp_cads.Size = New System.Drawing.Size(479, 27)
        Me.cmp_cads.TabIndex = 12
        '
        'cmp_email
        '
        Me.cmp_email.Location = New System.Drawing.Point(147, 300)
        Me.cmp_email.Name = "cmp_email"
        Me.cmp_email.Size = New System.Drawing.Size(479, 27)
        Me.cmp_email.TabIndex = 10
        '
        'cmp_cname
        '
        Me.cmp_cname.Location = New System.Drawing.Point(147, 333)
        Me.cmp_cname.Name = "cmp_cname"
        Me.cmp_cname.Size = New System.Drawing.Size(479, 27)
        Me.cmp_cname.TabIndex = 11
        '
        'cmp_fax
        '
        Me.cmp_fax.Location = New System.Drawing.Point(147, 267)
        Me.cmp_fax.Name = "cmp_fax"
        Me.cmp_fax.Size = New System.Drawing.Size(479, 27)
        Me.cmp_fax.TabIndex = 9
        '
        'cmp_tel2
        '
        Me.cmp_tel2.Location = New System.Drawing.Point(147, 234)
        Me.cmp_tel2.Name = "cmp_tel2"
        Me.cmp_tel2.Size = New System.Drawing.Size(479, 27)
        Me.cmp_tel2.TabIndex = 8
        '
        'cmp_tel1
        '
        Me.cmp_tel1.Location = New System.Drawing.Point(147, 201)
        Me.cmp_tel1.Name = "cmp_tel1"
        Me.cmp_tel1.Size = New System.Drawing.Size(479, 27)
        Me.cmp_tel1.TabIndex = 7
        '
        'cmp_eman
        '
        Me.cmp_eman.Location = New System.Drawing.Point(147, 168)
        Me.cmp_eman.Name = "cmp_eman"
        Me.cmp_eman.Size = New System.Drawing.Size(479, 27)
        Me.cmp_eman.TabIndex = 6
        '
        'cmp_eads3
        '
        Me.cmp_eads3.Location = New System.Drawing.Point(147, 135)
        Me.cmp_eads3.Name = "cmp_eads3"
        Me.cmp_eads3.Size = New System.Drawing.Size(479, 27)
        Me.cmp_eads3.TabIndex = 5
        '
        'cmp_eads2
        '
        Me.cmp_eads2.Location = New System.Drawing.Point(147, 102)
        Me.cmp_eads2.Name = "cmp_eads2"
        Me.cmp_eads2.Size = New System.Drawing.Size(479, 27)
        Me.cmp_eads2.TabIndex = 4
        '
        'cmp_eads1
        '
        Me.cmp_eads1.Location = New System.Drawing.Point(147, 69)
        Me.cmp_eads1.Name = "cmp_eads1"
        Me.cmp_eads1.Size = New System.Drawing.Size(479, 27)
        Me.cmp_eads1.TabIndex = 3
        '
        'cmp_eads
        '
        Me.cmp_eads.Location = New System.Drawing.Point(147, 36)
        Me.cmp_eads.Name = "cmp_eads"
        Me.cmp_eads.Size = New System.Drawing.Size(479, 27)
        Me.cmp_eads.TabIndex = 2
        '
        'cmp_ename
        '
        Me.cmp_ename.Location = New System.Drawing.Point(147, 3)
        Me.cmp_ename.Name = "cmp_ename"
        Me.cmp_ename.Size = New System.Drawing.Size(479, 27)
        Me.cmp_ename.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(4, 402)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(61, 19)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "聯絡人:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(4, 369)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(77, 19)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "中文地址:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(4, 336)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 19)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "公司名稱:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(4, 303)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(49, 19)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Email:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(4, 270)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 19)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "Fax:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(4, 237)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(58, 19)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Mobile:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(4, 204)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 19)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Phone:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(4, 171)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 19)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Contact:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 138)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(105, 19)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Address Row3:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(4, 105)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(105, 19)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Address Row2:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 72)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(105, 19)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Address Row1:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 39)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(129, 19)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Company Address:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 6)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(115, 19)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Company Name:"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(649, 477)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pbar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.Text = "TravelportInstaller"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pbar As System.Windows.Forms.ProgressBar
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents cmp_cman As System.Windows.Forms.TextBox
    Friend WithEvents cmp_cads As System.Windows.Forms.TextBox
    Friend WithEvents cmp_email As System.Windows.Forms.TextBox
    Friend WithEvents cmp_cname As System.Windows.Forms.TextBox
    Friend WithEvents cmp_fax As System.Windows.Forms.TextBox
    Friend WithEvents cmp_tel2 As System.Windows.Forms.TextBox
    Friend WithEvents cmp_tel1 As System.Windows.Forms.TextBox
    Friend WithEvents cmp_eman As System.Windows.Forms.TextBox
    Friend WithEvents cmp_eads3 As System.Windows.Forms.TextBox
    Friend WithEvents cmp_eads2 As System.Windows.Forms.TextBox
    Friend WithEvents cmp_eads1 As System.Windows.Forms.TextBox
    Friend WithEvents cmp_eads As System.Windows.Forms.TextBox
    Friend WithEvents cmp_ename As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button

End Class
