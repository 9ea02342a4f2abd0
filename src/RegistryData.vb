''' <summary>
''' Настройки порта терминала в реестре: HKEY_CURRENT_USER\Software\ChipherLabTest.
''' Читаются заново при каждом создании; значение, которое не сохранялось, читается как 0.
''' </summary>
Public Class RegistryData
    Private Const РазделРеестра As String = "Software\ChipherLabTest"

    ' Номер COM-порта, 0 - COM1.
    Public TermComPort As Integer
    ' Номер скорости порта, 0 - 115200.
    Public TermComPortBitr As Integer
    ' 1 - терминал в ИК-подставке, иначе 0.
    Public TermIK As Integer

    Public Sub New()
        Using Раздел As RegistryKey = Registry.CurrentUser.OpenSubKey(РазделРеестра)
            If Раздел Is Nothing Then Exit Sub
            TermComPort = CInt(Раздел.GetValue("TermComPort", 0))
            TermComPortBitr = CInt(Раздел.GetValue("TermComPortBitr", 0))
            TermIK = CInt(Раздел.GetValue("TermIK", 0))
        End Using
    End Sub

    Public Sub Сохранить()
        Using Раздел As RegistryKey = Registry.CurrentUser.CreateSubKey(РазделРеестра)
            Раздел.SetValue("TermComPort", TermComPort)
            Раздел.SetValue("TermComPortBitr", TermComPortBitr)
            Раздел.SetValue("TermIK", TermIK)
        End Using
    End Sub
End Class
