''' <summary>
''' Lets the user pick the terminal's port, speed and infrared-cradle flag, and keeps the choice in
''' the registry through RegistryData. On load, the stored numbers become combo box indexes, so a
''' value never saved selects the first item. Saving writes all three values from the controls and
''' then closes the dialog.
''' </summary>
Public Class Фа_ТермНастр

    Private Sub Фа_ТермНастр_Load( _
    ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles MyBase.Load
        ' Показываем сохраненные настройки порта
        With New RegistryData
            ПортComboBox.SelectedIndex = .TermComPort
            СкоростьComboBox.SelectedIndex = .TermComPortBitr
            ИКCheckBox.Checked = (.TermIK = 1)
        End With
    End Sub

    Private Sub СохранитьButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles СохранитьButton.Click
        Dim Настройки As New RegistryData
        Настройки.TermComPort = ПортComboBox.SelectedIndex
        Настройки.TermComPortBitr = СкоростьComboBox.SelectedIndex
        Настройки.TermIK = IIf(ИКCheckBox.Checked, 1, 0)
        Настройки.Сохранить()
        Me.Close()
    End Sub
End Class
