' Drives a CipherLab data terminal through a late-bound COM object and reports every step in the
' ReportText box. The form creates and initialises the object on load, opens the port with
' settings read from RegistryData, and releases it on close. Menu commands check the terminal,
' download document 0 to a text file and parse it, clear documents, and query free memory or
' record counts. Most device calls are bracketed by StartTime and GetWorkTime, which share the
' tick fields and strWorkTime, so each report can end with the call's duration. Most commands
' first require Пинг to report the terminal ready.
Imports System.IO
Imports ChipherLabTest.RegistryData

Public Class Фа_ТермЧипер
    ''' <summary>
    ''' Late-bound object from CreateObject, so every member call on it is resolved at run time.
    ''' </summary>
    Private Cipher                  ' Cipher Lab
    ''' <summary>
    ''' Set only after OleInitial succeeds; FormClosed releases the device only when it is True.
    ''' </summary>
    Private Load_CipherLab As Boolean
    ''' <summary>
    ''' Reused by several handlers for the latest device return code, so its value is only
    ''' meaningful right after the call that set it.
    ''' </summary>
    Private Результат As Integer
    Private код As Integer
    Private Шткод As String
    Private колво As Integer

    ''' <summary>
    ''' Milliseconds since system start, used only to time device calls.
    ''' </summary>
    Declare Function GetTickCount Lib "kernel32" () As Integer
    Private TimeSrt As Integer
    Private TimeEnd As Integer
    Public strWorkTime As String

    ''' <summary>
    ''' Must be called before GetWorkTime; the two share TimeSrt.
    ''' </summary>
    Public Sub StartTime()
        On Error Resume Next
        TimeSrt = 0
        TimeEnd = 0
        TimeSrt = GetTickCount()
    End Sub

    ''' <summary>
    ''' Stores the elapsed time in TimeEnd and formats it into strWorkTime, e.g. a start tick of
    ''' 1000 and a current tick of 1250 gives "250 ms.".
    ''' </summary>
    Public Sub GetWorkTime()
        On Error Resume Next
        TimeEnd = GetTickCount - TimeSrt
        strWorkTime = "Время выполнения: " & TimeEnd & " ms."
    End Sub

    Private Sub Фа_ТермЧипер_FormClosed( _
    ByVal sender As System.Object, _
    ByVal e As System.Windows.Forms.FormClosedEventArgs) _
    Handles MyBase.FormClosed
        ' The device is detached before OleRealize is called.
        On Error Resume Next
        If Load_CipherLab Then
            Cipher.OleDeattach()
            Cipher.OleRealize()
        End If
        Me.Dispose()
    End Sub

    Private Sub Фа_ТермЧипер_Load( _
    ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles MyBase.Load
        ' Any failure while creating or initialising the object, or while opening the port, is
        ' caught here and closes the form.
        Try
            ' подключаем кипчер-терминал
            Cipher = CreateObject("AddIn.CipherLab")
            Cipher.OleInitial()
            Load_CipherLab = True
            ОткрытьПорт()
        Catch ex As Exception
            ' Keeps FormClosed from calling into an object that was never initialised.
            Load_CipherLab = False
            MsgBox("Не загружена CipherLab.dll дальнейшая работа не возможна", vbCritical, "Внимание")
            Me.Close()
        End Try
    End Sub

    Private Sub ОткрытьToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ОткрытьToolStripMenuItem.Click
        On Error Resume Next
        ОткрытьПорт()
    End Sub

    ''' <summary>
    ''' Opens the port only when Cipher.Enabled reports zero; a non-zero value is reported as an
    ''' already open port and nothing else happens.
    ''' </summary>
    Public Sub ОткрытьПорт()
        ' With On Error Resume Next, a failing device call does not stop the method; execution
        ' continues with the next statement.
        On Error Resume Next
        Результат = Cipher.Enabled 'подключаем устройство или отсоединяем устроство
        If Результат <> 0 Then 'нет
            ReportText.Text = "Результат. Порт уже открыт" & vbCrLf
            Exit Sub
        End If
        Dim Параметры As Object()
        ' The stored port and bit-rate values are each increased by one before being passed,
        ' followed by TermIK and two fixed values.
        With New RegistryData
            Параметры = New Object() {.TermComPort + 1, .TermComPortBitr + 1, _
                                      .TermIK, 9, 9}
        End With
        Cipher.OleSetProperties(Параметры)
        ReportText.Text = "Команда: отрыть порт"
        ' Refresh repaints the box before the blocking attach call.
        ReportText.Refresh()
        StartTime()
        Результат = Cipher.OleAttach()
        GetWorkTime()
        ' Only a return value of 1 counts as success; anything else appends the device's
        ' ErrorDescription.
        If Результат <> 1 Then
            ReportText.Text = ReportText.Text & vbCrLf & _
                        "Результат. Порт не открыт" & _
                         Cipher.ErrorDescription & vbCrLf & _
                         strWorkTime
        Else
            ReportText.Text = ReportText.Text & vbCrLf & _
                        "Результат. Порт открыт успешно" & vbCrLf & _
                        strWorkTime
        End If
    End Sub

    ''' <summary>
    ''' Reports whether OlePing succeeds and then always runs Пинг, so its text box output also
    ''' contains the readiness check.
    ''' </summary>
    Private Function ПроверитьТерминал() As Boolean
        On Error Resume Next
        ReportText.Text = "Команда: проверить терминал"
        ReportText.Refresh()
        StartTime()
        Dim bStates As Boolean
        bStates = Cipher.OlePing '; Проверка что терминал включен
        GetWorkTime()
        If Not bStates Then
            ReportText.Text = ReportText.Text & vbCrLf & _
                            "Результат. Терминал не включен. " & _
                            Cipher.ErrorDescription & vbCrLf & _
                            strWorkTime
            ПроверитьТерминал = False
        Else
            ReportText.Text = ReportText.Text & vbCrLf & _
                                 "Результат. Терминал  включен" & vbCrLf & _
                                 strWorkTime
            ПроверитьТерминал = True
        End If
        Пинг()
        ' The return value comes from OlePing alone; the result of the nested Пинг call is not
        ' used here.
        Exit Function
    End Function

    ''' <summary>
    ''' Appends its report to the existing text instead of replacing it, so it can follow
    ''' ПроверитьТерминал's output.
    ''' </summary>
    Private Function Пинг() As Boolean
        On Error Resume Next
        Dim bStates As Boolean
        ReportText.Refresh()
        ReportText.Text = ReportText.Text & vbCrLf & "Команда: проверка готовности терминала"
        StartTime()
        ' A False status is reported as the terminal being off, outside the main menu, or
        ' unreachable.
        bStates = Cipher.OleCurState '; Статус терминала
        GetWorkTime()
        If Not bStates Then
            ReportText.Text = ReportText.Text & vbCrLf & _
                    "Результат. Терминал не готов к работе- возможно выключен или не выбран режим главного меню или нет связи" & vbCrLf & _
                    strWorkTime
            Return False
        End If
        ReportText.Text = ReportText.Text & vbCrLf & _
                   "Результат. Главное меню. Терминал готов к передаче данных" & vbCrLf & _
                   strWorkTime
        Пинг = True
        Exit Function
    End Function

    Private Sub ВыгрузитьДанныеИзТерминалаToolStripMenuItem_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles ВыгрузитьДанныеИзТерминалаToolStripMenuItem.Click
        ' Выгрузка Данных От Терминала
        ' DanTermOut.txt = Шт-код        ,Количество
        Try

            ' Downloads only when both the ping and the readiness check pass; Пинг runs once
            ' inside ПроверитьТерминал and again just below.
            If ПроверитьТерминал() = False Then
                Exit Sub
            End If
            If Пинг() = False Then
                MsgBox("Терминал не готов к передаче данных", vbCritical, "Внимание")
                ReportText.Text &= vbCrLf & "Чтение из терминала прервано, терминал не готов к передаче данных" & vbCrLf
                Exit Sub
            End If


            Dim sr As StreamReader
            Dim textFromFile As String
            Dim FileOut As String
            Dim stringSeparators() As Char
            Dim itemList() As String
            Dim item As String


            ' The file is written next to the executable and overwritten by each download.
            FileOut = Application.StartupPath & "\DanTermOut.txt"
            stringSeparators = New Char() {","}

            Результат = Cipher.OleDataCount(0)
            If Результат > 0 Then
                ReportText.Text = ReportText.Text & vbCrLf & _
                                  "В терминале к выгрзке записей-" & Результат & vbCrLf
            Else
                ReportText.Text = ReportText.Text & vbCrLf & _
                  "В терминале к выгрзке записей-" & Результат & vbCrLf
                MsgBox("Нет данных в терминале к выгрзке", vbCritical, "Внимание")
                Exit Sub
            End If

            Результат = Cipher.OleDocToFile(0, FileOut)
            If Результат = 1 Then
                ReportText.Text = ReportText.Text & vbCrLf & _
                                  "Чтение из терминала выполнено успешно" & vbCrLf
            Else
                ReportText.Text = ReportText.Text & vbCrLf & _
                                  "Файл данных от терминала не передан" & vbCrLf
                MsgBox("Файл данных от терминала не передан", vbCritical, "Внимание")
                Exit Sub
            End If

            ' Guards against the device reporting success without writing the file.
            If Not File.Exists(FileOut) Then
                ReportText.Text = ReportText.Text & vbCrLf & _
                                  "Файл данных от терминала не создан" & vbCrLf
                MsgBox("Файл данных от терминала не создан", vbCritical, "Внимание")
                Exit Sub
            End If

            sr = New StreamReader(FileOut)
            Do
                textFromFile = sr.ReadLine()
                If textFromFile IsNot Nothing Then
                    ' A field longer than five characters is taken as Шткод and any shorter field
                    ' as колво, e.g. the line "12345678,3" reports Шткод 12345678 and колво 3.
                    itemList = textFromFile.Split(stringSeparators)
                    For Each item In itemList
                        ' The length is tested before trimming, so surrounding spaces count
                        ' towards the five characters.
                        If item.Length > 5 Then
                            Шткод = item.Trim
                            ReportText.Text &= "Шт-код " & Шткод
                        Else
                            колво = Val(item.Trim)
                            ReportText.Text &= ", Кол-во " & колво & vbCrLf
                        End If
                    Next
                End If
            Loop Until textFromFile Is Nothing
            sr.Close()
            ReportText.Text &= "Все данные из терминала переданы" & vbCrLf
            Exit Sub
        Catch ex As Exception
            ReportText.Text &= "Не возможно прочитать файл данных от терминала"
            MsgBox("Не возможно прочитать файл данных от терминала", vbCritical, "Внимание")
            Exit Sub
        End Try
    End Sub

    Private Sub ПингToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ПингToolStripMenuItem.Click
        On Error Resume Next
        ' Clears earlier output so that only this check's report is shown.
        ReportText.Text = ""
        ПроверитьТерминал()
    End Sub

    Private Sub ЗакрытьToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ЗакрытьToolStripMenuItem.Click
        On Error Resume Next
        ' Closes the port without checking whether it was open.
        Cipher.OleDeattach() 'Закрываем порт
        ReportText.Text = "Порт закрыт"
    End Sub

    Private Sub ОчиститьТерминалToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ОчиститьТерминалToolStripMenuItem.Click
        On Error Resume Next
        Dim idArr As Integer
        ' One slot per document number 0 to 9.
        Dim arrResult(0 To 9) As Integer
        Dim strResult As String = ""
        ReportText.Text = "Команда: подготовка к выполнению" & vbCrLf
        ReportText.Refresh()
        If Пинг() Then

            StartTime()

            ' All ten clear calls are timed together, so strWorkTime covers the whole batch.
            For idArr = 0 To 9
                arrResult(idArr) = Cipher.OleClearDoc(idArr)
            Next idArr
            GetWorkTime()

            ' Replaces the preparation text and Пинг's report with the per-document results.
            ReportText.Text = "Команда: очистить документы терминала"
            For idArr = 0 To 9
                strResult &= vbCrLf & "Очистка документа №" & idArr
                ' Only a return value of 1 is reported as cleared.
                If arrResult(idArr) = 1 Then
                    strResult &= " - Произведена"
                Else
                    strResult &= " - Невозможна!"
                End If
            Next idArr
            ReportText.Text &= strResult
            ReportText.Text &= vbCrLf & strWorkTime
        End If
    End Sub

    Private Sub СвободнаяПамятьToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles СвободнаяПамятьToolStripMenuItem.Click
        On Error Resume Next
        ReportText.Text = "Команда: подготовка к выполнению" & vbCrLf
        ReportText.Refresh()
        If Пинг() Then
            StartTime()
            Результат = Cipher.OleGetFreeMem

            GetWorkTime()

            ReportText.Text = "Команда: получить кол-во свободной памяти в терминале"
            ' A result of zero or less is reported as an error together with ErrorDescription.
            If Результат > 0 Then
                ReportText.Text = ReportText.Text & vbCrLf & _
                                  "Результат. Свободной памяти: " & Результат & vbCrLf & _
                                  strWorkTime
            Else
                ReportText.Text = ReportText.Text & vbCrLf & _
                                  "Результат. Ошибка выполнения" & Cipher.ErrorDescription & vbCrLf & _
                                  strWorkTime
            End If
        End If
    End Sub

    Private Sub КолвоЗаписейВДокументеToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles КолвоЗаписейВДокументеToolStripMenuItem.Click
        On Error Resume Next
        Dim idArr As Integer
        Dim arrResult(0 To 9) As Integer
        Dim strResult As String = ""

        ReportText.Text = "Команда: подготовка к выполнению" & vbCrLf
        ReportText.Refresh()

        If Пинг() Then
            StartTime()

            ' Counts for documents 0 to 9 are collected first and formatted afterwards, so the
            ' timing covers only the device calls.
            For idArr = 0 To 9
                arrResult(idArr) = Cipher.OleDataCount(idArr)
            Next idArr

            GetWorkTime()

            ReportText.Text = "Команда: кол-во записей в докумнте"

            For idArr = 0 To 9
                strResult &= vbCrLf & "Кол-во записей в документе №" & idArr
                ' A negative count means the document could not be read.
                If arrResult(idArr) < 0 Then
                    strResult &= " - Прочитать невозможно!"
                Else
                    strResult &= " - " & arrResult(idArr)
                End If
            Next idArr
            ReportText.Text &= strResult
            ReportText.Text &= vbCrLf & strWorkTime
        End If
    End Sub

    Private Sub КToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles КToolStripMenuItem.Click
        On Error Resume Next
        Dim idArr As Integer
        ' Slot 0 stays unused; databases are numbered 1 to 3.
        Dim arrResult(0 To 3) As Integer
        Dim strResult As String = ""

        ReportText.Text = "Команда: подготовка к выполнению" & vbCrLf
        ReportText.Refresh()

        If Пинг() Then
            StartTime()
            ' Only databases 1 to 3 are queried; a negative result is shown as unreadable.
            For idArr = 1 To 3
                arrResult(idArr) = Cipher.OleRecordsCount(idArr)
            Next idArr

            GetWorkTime()

            ReportText.Text = "Команда: кол-во записей в базе"

            For idArr = 1 To 3
                strResult &= vbCrLf & "Кол-во записей в Базе №" & idArr
                If arrResult(idArr) < 0 Then
                    strResult &= " - Прочитать невозможно!"
                Else
                    strResult &= " - " & arrResult(idArr)
                End If
            Next
            ReportText.Text &= strResult
            ReportText.Text &= vbCrLf & strWorkTime
        End If
    End Sub
    Private Sub НастройкиToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles НастройкиToolStripMenuItem.Click
        On Error Resume Next
        Результат = Cipher.Enabled
        ' The port is closed before the settings dialog opens and is not reopened here; the
        ' Открыть menu item calls ОткрытьПорт again.
        If Результат <> 0 Then
            Cipher.OleDeattach() 'Закрываем порт
            ReportText.Text = "Команда: Порт закрыт для изменения настроек" & vbCrLf
        Else
            ReportText.Text = ""
        End If

        ReportText.Text &= "Команда: Изменение Настроек порта"
        Фа_ТермНастр.ShowDialog()
    End Sub
End Class
