<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Фа_ТермЧипер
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Фа_ТермЧипер))
        Me.ReportText = New System.Windows.Forms.TextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ВыгрузитьДанныеИзТерминалаToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ОчиститьТерминалToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton3 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ПингToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.СвободнаяПамятьToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.КолвоЗаписейВДокументеToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.КToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.НастройкиToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ОткрытьToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ЗакрытьToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ReportText
        '
        Me.ReportText.AcceptsReturn = True
        Me.ReportText.BackColor = System.Drawing.SystemColors.Window
        Me.ReportText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.ReportText.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ReportText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ReportText.Location = New System.Drawing.Point(12, 38)
        Me.ReportText.MaxLength = 0
        Me.ReportText.Multiline = True
        Me.ReportText.Name = "ReportText"
        Me.ReportText.ReadOnly = True
        Me.ReportText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ReportText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.ReportText.Size = New System.Drawing.Size(540, 341)
        Me.ReportText.TabIndex = 1
        Me.ReportText.Text = "Log" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton1, Me.ToolStripDropDownButton3, Me.ToolStripDropDownButton2})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(564, 28)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ВыгрузитьДанныеИзТерминалаToolStripMenuItem, Me.ToolStripSeparator1, Me.ОчиститьТерминалToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(93, 25)
        Me.ToolStripDropDownButton1.Text = "Терминал"
        '
        'ВыгрузитьДанныеИзТерминалаToolStripMenuItem
        '
        Me.ВыгрузитьДанныеИзТерминалаToolStripMenuItem.Name = "ВыгрузитьДанныеИзТерминалаToolStripMenuItem"
        Me.ВыгрузитьДанныеИзТерминалаToolStripMenuItem.Size = New System.Drawing.Size(492, 26)
        Me.ВыгрузитьДанныеИзТерминалаToolStripMenuItem.Text = "Выгрузить из терминала данные документа  с номером 0"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(489, 6)
        '
        'ОчиститьТерминалToolStripMenuItem
        '
        Me.ОчиститьТерминалToolStripMenuItem.Name = "ОчиститьТерминалToolStripMenuItem"
        Me.ОчиститьТерминалToolStripMenuItem.Size = New System.Drawing.Size(492, 26)
        Me.ОчиститьТерминалToolStripMenuItem.Text = "Очистить  документы 0-9 терминала"
        '
        'ToolStripDropDownButton3
        '
        Me.ToolStripDropDownButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ПингToolStripMenuItem, Me.ToolStripSeparator2, Me.СвободнаяПамятьToolStripMenuItem, Me.КолвоЗаписейВДокументеToolStripMenuItem, Me.КToolStripMenuItem})
        Me.ToolStripDropDownButton3.Image = CType(resources.GetObject("ToolStripDropDownButton3.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton3.Name = "ToolStripDropDownButton3"
        Me.ToolStripDropDownButton3.Size = New System.Drawing.Size(119, 25)
        Me.ToolStripDropDownButton3.Text = "Информация"
        '
        'ПингToolStripMenuItem
        '
        Me.ПингToolStripMenuItem.Name = "ПингToolStripMenuItem"
        Me.ПингToolStripMenuItem.Size = New System.Drawing.Size(315, 26)
        Me.ПингToolStripMenuItem.Text = "Проверка готовности терминала"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(312, 6)
        '
        'СвободнаяПамятьToolStripMenuItem
        '
        Me.СвободнаяПамятьToolStripMenuItem.Name = "СвободнаяПамятьToolStripMenuItem"
        Me.СвободнаяПамятьToolStripMenuItem.Size = New System.Drawing.Size(315, 26)
        Me.СвободнаяПамятьToolStripMenuItem.Text = "Свободная память"
        '
        'КолвоЗаписейВДокументеToolStripMenuItem
        '
        Me.КолвоЗаписейВДокументеToolStripMenuItem.Name = "КолвоЗаписейВДокументеToolStripMenuItem"
        Me.КолвоЗаписейВДокументеToolStripMenuItem.Size = New System.Drawing.Size(315, 26)
        Me.КолвоЗаписейВДокументеToolStripMenuItem.Text = "Кол-во записей в документе"
        '
        'КToolStripMenuItem
        '
        Me.КToolStripMenuItem.Name = "КToolStripMenuItem"
        Me.КToolStripMenuItem.Size = New System.Drawing.Size(315, 26)
        Me.КToolStripMenuItem.Text = "Кол-во записей в базе"
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.НастройкиToolStripMenuItem, Me.ToolStripSeparator3, Me.ОткрытьToolStripMenuItem, Me.ЗакрытьToolStripMenuItem})
        Me.ToolStripDropDownButton2.Image = CType(resources.GetObject("ToolStripDropDownButton2.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(59, 25)
        Me.ToolStripDropDownButton2.Text = "Порт"
        '
        'НастройкиToolStripMenuItem
        '
        Me.НастройкиToolStripMenuItem.Name = "НастройкиToolStripMenuItem"
        Me.НастройкиToolStripMenuItem.Size = New System.Drawing.Size(157, 26)
        Me.НастройкиToolStripMenuItem.Text = "Настройки"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(154, 6)
        '
        'ОткрытьToolStripMenuItem
        '
        Me.ОткрытьToolStripMenuItem.Name = "ОткрытьToolStripMenuItem"
        Me.ОткрытьToolStripMenuItem.Size = New System.Drawing.Size(157, 26)
        Me.ОткрытьToolStripMenuItem.Text = "Открыть"
        '
        'ЗакрытьToolStripMenuItem
        '
        Me.ЗакрытьToolStripMenuItem.Name = "ЗакрытьToolStripMenuItem"
        Me.ЗакрытьToolStripMenuItem.Size = New System.Drawing.Size(157, 26)
        Me.ЗакрытьToolStripMenuItem.Text = "Закрыть"
        '
        'Фа_ТермЧипер
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(564, 391)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.ReportText)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Фа_ТермЧипер"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Терминал Chiphr Lab.  Разработчик - Иванов Пётр Сергеевич"
        Me.TopMost = True
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout

End Sub
    Public WithEvents ReportText As System.Windows.Forms.TextBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ВыгрузитьДанныеИзТерминалаToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents НастройкиToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ОткрытьToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ЗакрытьToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton3 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ПингToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ОчиститьТерминалToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents СвободнаяПамятьToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents КолвоЗаписейВДокументеToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents КToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
End Class
