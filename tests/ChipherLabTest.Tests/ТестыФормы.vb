<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Каждое задание главной формы через её пункты меню, с терминалом-папкой для заглушки драйвера.
''' </summary>
Public Class ТестыФормы
    Implements IDisposable

    ''' <summary>
    ''' Each test gets a fresh random temporary folder, because xUnit builds a new instance per
    ''' test. Dispose removes it.
    ''' </summary>
    Private ReadOnly Папка As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ''' <summary>
    ''' The terminal folder is a child of the temporary folder, so a test can delete it to switch
    ''' the terminal off and cleanup still works.
    ''' </summary>
    Private ReadOnly Терминал As String = Path.Combine(Папка, "terminal")
    Private ReadOnly Форма As Фа_ТермЧипер

    Public Sub New()
        Directory.CreateDirectory(Терминал)
        ' This is set before the form is created so the port the form opens on startup attaches.
        ' The variable is process-wide, which is why the assembly disables parallel tests.
        Environment.SetEnvironmentVariable("CIPHERLAB_TERMINAL", Терминал)
        Форма = New Фа_ТермЧипер()
        Форма.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Форма.Close()
        ' A recursive delete removes whatever records a test wrote, and still succeeds when a test
        ' has already deleted the terminal folder.
        Directory.Delete(Папка, True)
    End Sub

    ''' <summary>
    ''' Each string becomes one line, and each line is one record of that document or base.
    ''' </summary>
    Private Sub Записать(ByVal Имя As String, ByVal ParamArray Записи As String())
        File.WriteAllLines(Path.Combine(Терминал, Имя), Записи)
    End Sub

    ''' <summary>
    ''' Returns the whole report text after the menu item's handler has run.
    ''' </summary>
    Private Function Выполнить(ByVal Пункт As ToolStripMenuItem) As String
        Пункт.PerformClick()
        Return Форма.ReportText.Text
    End Function

    <Fact>
    Public Sub Запуск_ОткрываетПорт()
        Assert.Contains("Результат. Порт открыт успешно", Форма.ReportText.Text)
    End Sub

    <Fact>
    Public Sub Выгрузка_ДокументаНоль()
        Записать("doc0.txt", "4601234567890,12", "4600000000017,3")
        Записать("doc1.txt", "4609999999999,5")
        Dim Лог = Выполнить(Форма.ВыгрузитьДанныеИзТерминалаToolStripMenuItem)
        ' A record "4601234567890,12" is reported as "Шт-код 4601234567890, Кол-во 12".
        Assert.Contains("Шт-код 4601234567890, Кол-во 12" & vbCrLf & "Шт-код 4600000000017, Кол-во 3" & vbCrLf, Лог)
        ' Only document 0 is unloaded, so records from document 1 must not appear.
        Assert.DoesNotContain("4609999999999", Лог)
        Dim Выгрузка = Path.Combine(Application.StartupPath, "DanTermOut.txt")
        Assert.Equal(2, File.ReadAllLines(Выгрузка).Length)
        ' The unloaded file lies in the application folder, outside the temporary folder, so the
        ' test deletes it itself.
        File.Delete(Выгрузка)
    End Sub

    <Fact>
    Public Sub Очистка_ДокументовНольДевять()
        For Документ = 0 To 9
            Записать("doc" & Документ & ".txt", "460123456789" & Документ & ",1")
        Next
        Dim Лог = Выполнить(Форма.ОчиститьТерминалToolStripMenuItem)
        For Документ = 0 To 9
            Assert.Contains("Очистка документа №" & Документ & " - Произведена", Лог)
            ' Cleared documents remain as empty files, so their length is 0.
            Assert.Equal(0, New FileInfo(Path.Combine(Терминал, "doc" & Документ & ".txt")).Length)
        Next
    End Sub

    <Fact>
    Public Sub ПроверкаГотовности()
        Dim Лог = Выполнить(Форма.ПингToolStripMenuItem)
        Assert.Contains("Результат. Терминал  включен", Лог)
        Assert.Contains("Результат. Главное меню. Терминал готов к передаче данных", Лог)
    End Sub

    <Fact>
    Public Sub СвободнаяПамять()
        Записать("base1.txt", "4601234567890")
        ' The expected value is computed from the file's real length, so it does not depend on the
        ' line ending. For example, 13 digits plus "\n" give 14 bytes, which leaves 2097138 free.
        Assert.Contains("Свободной памяти: " & (2097152 - New FileInfo(Path.Combine(Терминал, "base1.txt")).Length), Выполнить(Форма.СвободнаяПамятьToolStripMenuItem))
    End Sub

    <Fact>
    Public Sub КолвоЗаписейВДокументах()
        Записать("doc3.txt", "4601234567890,1", "4600000000017,2")
        Dim Лог = Выполнить(Форма.КолвоЗаписейВДокументеToolStripMenuItem)
        Assert.Contains("Кол-во записей в документе №3 - 2", Лог)
        ' A document without a file counts as zero records.
        Assert.Contains("Кол-во записей в документе №0 - 0", Лог)
    End Sub

    <Fact>
    Public Sub КолвоЗаписейВБазах()
        Записать("base2.txt", "1", "2", "3")
        Dim Лог = Выполнить(Форма.КToolStripMenuItem)
        Assert.Contains("Кол-во записей в Базе №2 - 3", Лог)
        Assert.Contains("Кол-во записей в Базе №1 - 0", Лог)
    End Sub

    ' В диалоге выбираются порт и скорость, затем нажимается указанная кнопка; возвращает, что диалог показал.
    Private Function Настроить(ByVal Порт As Integer, ByVal Скорость As Integer, ByVal Кнопка As String) As String
        Dim Показано As String = Nothing
        ' Ticks drive the dialog because the menu click only returns once the dialog has closed.
        Dim Таймер As New Timer With {.Interval = 50}
        AddHandler Таймер.Tick,
            Sub()
                Dim Диалог = Application.OpenForms.OfType(Of Фа_ТермНастр).FirstOrDefault()
                ' The dialog may not exist or be visible on the first ticks, so polling continues
                ' every 50 ms.
                If Диалог Is Nothing OrElse Not Диалог.Visible Then Exit Sub
                Таймер.Stop()
                Показано = Диалог.ПортComboBox.Text & " " & Диалог.СкоростьComboBox.Text
                Диалог.ПортComboBox.SelectedIndex = Порт
                Диалог.СкоростьComboBox.SelectedIndex = Скорость
                ' The button is found by its control name among the dialog's top-level controls.
                CType(Диалог.Controls(Кнопка), Button).PerformClick()
            End Sub
        Таймер.Start()
        Форма.НастройкиToolStripMenuItem.PerformClick()
        Таймер.Dispose()
        Return Показано
    End Function

    ' Mono keeps HKEY_CURRENT_USER under ~/.mono/registry whatever MONO_REGISTRY_PATH says (that moves
    ' only HKEY_LOCAL_MACHINE), so the test puts back the settings it found.
    <Fact>
    Public Sub НастройкиПорта_ДействуютПриОткрытии()
        ' Remembers whether the key existed, so the finally block either restores it or deletes
        ' it.
        Dim Были = Registry.CurrentUser.OpenSubKey("Software\ChipherLabTest") IsNot Nothing
        Dim Прежние As New RegistryData
        Try
            Настроить(2, 3, "СохранитьButton")
            ' The second opening shows what the first one saved: index 2 is COM3 and index 3 is
            ' 19200. Cancel leaves that saved choice untouched.
            Assert.Equal("COM3 19200", Настроить(4, 0, "ОтменаButton"))
            ' Without the folder the attach fails, and its message exposes the port and speed code
            ' taken from the saved settings.
            Directory.Delete(Терминал)
            Dim Лог = Выполнить(Форма.ОткрытьToolStripMenuItem)
            Assert.Contains("Результат. Порт не открыт", Лог)
            Assert.Contains("COM3, код скорости 4", Лог)
        Finally
            If Были Then Прежние.Сохранить() Else Registry.CurrentUser.DeleteSubKey("Software\ChipherLabTest")
        End Try
    End Sub

    <Fact>
    Public Sub ОткрытьПорт()
        Выполнить(Форма.ЗакрытьToolStripMenuItem)
        Assert.Contains("Результат. Порт открыт успешно", Выполнить(Форма.ОткрытьToolStripMenuItem))
    End Sub

    <Fact>
    Public Sub ЗакрытьПорт()
        Assert.Equal("Порт закрыт", Выполнить(Форма.ЗакрытьToolStripMenuItem))
        ' Once the port is closed, the ping fails even though the terminal folder exists.
        Assert.Contains("Результат. Терминал не включен", Выполнить(Форма.ПингToolStripMenuItem))
    End Sub

    <Fact>
    Public Sub ПортУжеОткрыт()
        Assert.Contains("Результат. Порт уже открыт", Выполнить(Форма.ОткрытьToolStripMenuItem))
    End Sub

    <Fact>
    Public Sub ТерминалВыключен()
        ' The port stays attached, but every command now finds the terminal off.
        Directory.Delete(Терминал)
        Assert.Contains("Результат. Терминал не включен", Выполнить(Форма.ПингToolStripMenuItem))
        For Each Пункт In {Форма.КолвоЗаписейВДокументеToolStripMenuItem, Форма.КToolStripMenuItem, Форма.СвободнаяПамятьToolStripMenuItem}
            Dim Лог = Выполнить(Пункт)
            Assert.Contains("Результат. Терминал не готов к работе", Лог)
            ' Each command first runs its preparation step, and its readiness check is what fails.
            Assert.StartsWith("Команда: подготовка к выполнению", Лог)
        Next
        Выполнить(Форма.ЗакрытьToolStripMenuItem)
        Assert.Contains("Результат. Порт не открыт", Выполнить(Форма.ОткрытьToolStripMenuItem))
    End Sub
End Class
