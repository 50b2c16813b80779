<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LicKeysDialog
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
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

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.Button1 = New System.Windows.Forms.Button
    Me.GroupBox1 = New System.Windows.Forms.GroupBox
    Me.Label4 = New System.Windows.Forms.Label
    Me.Button2 = New System.Windows.Forms.Button
    Me.GroupBox2 = New System.Windows.Forms.GroupBox
    Me.HashCode = New System.Windows.Forms.TextBox
    Me.GroupBox3 = New System.Windows.Forms.GroupBox
    Me.InputArea = New System.Windows.Forms.TextBox
    Me.GroupBox4 = New System.Windows.Forms.GroupBox
    Me.Label1 = New System.Windows.Forms.Label
    Me.GroupBox5 = New System.Windows.Forms.GroupBox
    Me.ActivationStatus = New System.Windows.Forms.Label
    Me.GroupBox1.SuspendLayout()
    Me.GroupBox2.SuspendLayout()
    Me.GroupBox3.SuspendLayout()
    Me.GroupBox4.SuspendLayout()
    Me.GroupBox5.SuspendLayout()
    Me.SuspendLayout()
    '
    'Button1
    '
    Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Button1.Location = New System.Drawing.Point(148, 21)
    Me.Button1.Name = "Button1"
    Me.Button1.Size = New System.Drawing.Size(216, 32)
    Me.Button1.TabIndex = 2
    Me.Button1.Text = "Получить Исходный Код"
    Me.Button1.UseVisualStyleBackColor = True
    '
    'GroupBox1
    '
    Me.GroupBox1.Controls.Add(Me.Label4)
    Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(504, 100)
    Me.GroupBox1.TabIndex = 3
    Me.GroupBox1.TabStop = False
    Me.GroupBox1.Text = "Порядок активации продукта"
    '
    'Label4
    '
    Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Label4.Location = New System.Drawing.Point(7, 17)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(491, 73)
    Me.Label4.TabIndex = 0
    Me.Label4.Text = "1 - Получите исходный Код" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2 - Получите код Активации" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3 - Введите код Активации" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4 - Нажмите на кнопку активации"
    '
    'Button2
    '
    Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.Button2.Location = New System.Drawing.Point(148, 22)
    Me.Button2.Name = "Button2"
    Me.Button2.Size = New System.Drawing.Size(216, 32)
    Me.Button2.TabIndex = 2
    Me.Button2.Text = "Активировать продукт"
    Me.Button2.UseVisualStyleBackColor = True
    '
    'GroupBox2
    '
    Me.GroupBox2.Controls.Add(Me.HashCode)
    Me.GroupBox2.Controls.Add(Me.Button1)
    Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.GroupBox2.Location = New System.Drawing.Point(12, 118)
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.Size = New System.Drawing.Size(504, 69)
    Me.GroupBox2.TabIndex = 4
    Me.GroupBox2.TabStop = False
    Me.GroupBox2.Text = "Исходный код"
    '
    'HashCode
    '
    Me.HashCode.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
    Me.HashCode.ForeColor = System.Drawing.SystemColors.ControlText
    Me.HashCode.Location = New System.Drawing.Point(6, 21)
    Me.HashCode.Name = "HashCode"
    Me.HashCode.Size = New System.Drawing.Size(136, 29)
    Me.HashCode.TabIndex = 1
    Me.HashCode.Text = "********"
    '
    'GroupBox3
    '
    Me.GroupBox3.Controls.Add(Me.InputArea)
    Me.GroupBox3.Controls.Add(Me.Button2)
    Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.GroupBox3.Location = New System.Drawing.Point(12, 280)
    Me.GroupBox3.Name = "GroupBox3"
    Me.GroupBox3.Size = New System.Drawing.Size(504, 71)
    Me.GroupBox3.TabIndex = 5
    Me.GroupBox3.TabStop = False
    Me.GroupBox3.Text = "Код Активации"
    '
    'InputArea
    '
    Me.InputArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold)
    Me.InputArea.ForeColor = System.Drawing.SystemColors.ControlText
    Me.InputArea.Location = New System.Drawing.Point(6, 22)
    Me.InputArea.Name = "InputArea"
    Me.InputArea.Size = New System.Drawing.Size(136, 29)
    Me.InputArea.TabIndex = 1
    Me.InputArea.Text = "0000000"
    '
    'GroupBox4
    '
    Me.GroupBox4.Controls.Add(Me.Label1)
    Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
    Me.GroupBox4.Location = New System.Drawing.Point(12, 193)
    Me.GroupBox4.Name = "GroupBox4"
    Me.GroupBox4.Size = New System.Drawing.Size(504, 81)
    Me.GroupBox4.TabIndex = 6
    Me.GroupBox4.TabStop = False
    Me.GroupBox4.Text = "Контактная информация"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
    Me.Label1.Location = New System.Drawing.Point(7, 18)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(330, 48)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "Для получения кода активации свяжитесь с нами" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "по Тел.:    +7 (900) 555-0100" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "по E-mail:  activat" & _
        "ion@support.example"
    '
    'GroupBox5
    '
    Me.GroupBox5.Controls.Add(Me.ActivationStatus)
    Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
    Me.GroupBox5.Location = New System.Drawing.Point(12, 357)
    Me.GroupBox5.Name = "GroupBox5"
    Me.GroupBox5.Size = New System.Drawing.Size(504, 126)
    Me.GroupBox5.TabIndex = 7
    Me.GroupBox5.TabStop = False
    Me.GroupBox5.Text = "Текущий статус активации"
    '
    'ActivationStatus
    '
    Me.ActivationStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
    Me.ActivationStatus.Location = New System.Drawing.Point(7, 18)
    Me.ActivationStatus.Name = "ActivationStatus"
    Me.ActivationStatus.Size = New System.Drawing.Size(491, 105)
    Me.ActivationStatus.TabIndex = 0
    Me.ActivationStatus.Text = "не определён"
    '
    'LicKeysDialog
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(528, 495)
    Me.Controls.Add(Me.GroupBox5)
    Me.Controls.Add(Me.GroupBox4)
    Me.Controls.Add(Me.GroupBox3)
    Me.Controls.Add(Me.GroupBox2)
    Me.Controls.Add(Me.GroupBox1)
    Me.Name = "LicKeysDialog"
    Me.Text = "Активация продукта"
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox2.ResumeLayout(False)
    Me.GroupBox2.PerformLayout()
    Me.GroupBox3.ResumeLayout(False)
    Me.GroupBox3.PerformLayout()
    Me.GroupBox4.ResumeLayout(False)
    Me.GroupBox4.PerformLayout()
    Me.GroupBox5.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents Button1 As System.Windows.Forms.Button
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents Button2 As System.Windows.Forms.Button
  Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
  Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
  Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
  Friend WithEvents ActivationStatus As System.Windows.Forms.Label
  Friend WithEvents HashCode As System.Windows.Forms.TextBox
  Friend WithEvents InputArea As System.Windows.Forms.TextBox
End Class
