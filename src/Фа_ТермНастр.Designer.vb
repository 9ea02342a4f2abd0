<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Фа_ТермНастр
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
        Me.ПортLabel = New System.Windows.Forms.Label()
        Me.ПортComboBox = New System.Windows.Forms.ComboBox()
        Me.СкоростьLabel = New System.Windows.Forms.Label()
        Me.СкоростьComboBox = New System.Windows.Forms.ComboBox()
        Me.ИКCheckBox = New System.Windows.Forms.CheckBox()
        Me.СохранитьButton = New System.Windows.Forms.Button()
        Me.ОтменаButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ПортLabel
        '
        Me.ПортLabel.AutoSize = True
        Me.ПортLabel.Location = New System.Drawing.Point(12, 15)
        Me.ПортLabel.Name = "ПортLabel"
        Me.ПортLabel.Size = New System.Drawing.Size(32, 13)
        Me.ПортLabel.TabIndex = 0
        Me.ПортLabel.Text = "Порт"
        '
        'ПортComboBox
        '
        Me.ПортComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ПортComboBox.Items.AddRange(New Object() {"COM1", "COM2", "COM3", "COM4", "COM5", "COM6", "COM7", "COM8"})
        Me.ПортComboBox.Location = New System.Drawing.Point(90, 12)
        Me.ПортComboBox.Name = "ПортComboBox"
        Me.ПортComboBox.Size = New System.Drawing.Size(120, 21)
        Me.ПортComboBox.TabIndex = 1
        '
        'СкоростьLabel
        '
        Me.СкоростьLabel.AutoSize = True
        Me.СкоростьLabel.Location = New System.Drawing.Point(12, 42)
        Me.СкоростьLabel.Name = "СкоростьLabel"
        Me.СкоростьLabel.Size = New System.Drawing.Size(55, 13)
        Me.СкоростьLabel.TabIndex = 2
        Me.СкоростьLabel.Text = "Скорость"
        '
        'СкоростьComboBox
        '
        Me.СкоростьComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.СкоростьComboBox.Items.AddRange(New Object() {"115200", "57600", "38400", "19200", "9600"})
        Me.СкоростьComboBox.Location = New System.Drawing.Point(90, 39)
        Me.СкоростьComboBox.Name = "СкоростьComboBox"
        Me.СкоростьComboBox.Size = New System.Drawing.Size(120, 21)
        Me.СкоростьComboBox.TabIndex = 3
        '
        'ИКCheckBox
        '
        Me.ИКCheckBox.AutoSize = True
        Me.ИКCheckBox.Location = New System.Drawing.Point(15, 68)
        Me.ИКCheckBox.Name = "ИКCheckBox"
        Me.ИКCheckBox.Size = New System.Drawing.Size(160, 17)
        Me.ИКCheckBox.TabIndex = 4
        Me.ИКCheckBox.Text = "Терминал в ИК-подставке"
        '
        'СохранитьButton
        '
        Me.СохранитьButton.Location = New System.Drawing.Point(15, 96)
        Me.СохранитьButton.Name = "СохранитьButton"
        Me.СохранитьButton.Size = New System.Drawing.Size(92, 23)
        Me.СохранитьButton.TabIndex = 5
        Me.СохранитьButton.Text = "Сохранить"
        '
        'ОтменаButton
        '
        Me.ОтменаButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ОтменаButton.Location = New System.Drawing.Point(118, 96)
        Me.ОтменаButton.Name = "ОтменаButton"
        Me.ОтменаButton.Size = New System.Drawing.Size(92, 23)
        Me.ОтменаButton.TabIndex = 6
        Me.ОтменаButton.Text = "Отмена"
        '
        'Фа_ТермНастр
        '
        Me.AcceptButton = Me.СохранитьButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ОтменаButton
        Me.ClientSize = New System.Drawing.Size(224, 131)
        Me.Controls.Add(Me.ПортLabel)
        Me.Controls.Add(Me.ПортComboBox)
        Me.Controls.Add(Me.СкоростьLabel)
        Me.Controls.Add(Me.СкоростьComboBox)
        Me.Controls.Add(Me.ИКCheckBox)
        Me.Controls.Add(Me.СохранитьButton)
        Me.Controls.Add(Me.ОтменаButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Фа_ТермНастр"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Настройки порта"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ПортLabel As System.Windows.Forms.Label
    Friend WithEvents ПортComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents СкоростьLabel As System.Windows.Forms.Label
    Friend WithEvents СкоростьComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents ИКCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents СохранитьButton As System.Windows.Forms.Button
    Friend WithEvents ОтменаButton As System.Windows.Forms.Button
End Class
