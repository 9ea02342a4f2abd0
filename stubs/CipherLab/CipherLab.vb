''' <summary>
''' Stand-in for the driver add-in AddIn.CipherLab (CipherLab.dll) together with the CipherLab
''' data terminal it talks to, for running ChipherLabTest without the device. The terminal's memory
''' is the folder named by CIPHERLAB_TERMINAL, and the terminal is switched on while that folder
''' exists: doc0.txt to doc9.txt are documents 0 to 9, base1.txt to base3.txt are bases 1 to 3,
''' one record a line; a missing file is an empty one.
''' </summary>
<ProgId("AddIn.CipherLab")>
Public Class CipherLab
    Private Const Память As Long = 2097152

    Private Порт As Integer
    Private Скорость As Integer
    Private ИК As Integer

    Public Enabled As Boolean
    Public ErrorDescription As String = ""

    Private Function Папка() As String
        Return Environment.GetEnvironmentVariable("CIPHERLAB_TERMINAL")
    End Function

    Private Function Включен() As Boolean
        Return Not String.IsNullOrEmpty(Папка()) AndAlso Directory.Exists(Папка())
    End Function

    ' True while attached with the terminal on; else ErrorDescription tells why.
    Private Function НаСвязи() As Boolean
        If Not Enabled Then
            ErrorDescription = "Порт COM" & Порт & " не открыт"
        ElseIf Not Включен() Then
            ErrorDescription = "Терминал на порту COM" & Порт & " не отвечает"
        Else
            Return True
        End If
        Return False
    End Function

    Private Function Файл(ByVal Имя As String) As String
        Return Path.Combine(Папка(), Имя)
    End Function

    Private Function Записи(ByVal Имя As String) As String()
        If Not File.Exists(Файл(Имя)) Then Return New String() {}
        Return File.ReadAllLines(Файл(Имя))
    End Function

    Public Sub OleInitial()
        Enabled = False
    End Sub

    Public Sub OleRealize()
        Enabled = False
    End Sub

    Public Sub OleSetProperties(ByVal Параметры As Object())
        Порт = CInt(Параметры(0))
        Скорость = CInt(Параметры(1))
        ИК = CInt(Параметры(2))
    End Sub

    Public Function OleAttach() As Integer
        Enabled = Включен()
        If Enabled Then Return 1
        ErrorDescription = ": нет ответа терминала на COM" & Порт & ", код скорости " & Скорость & ", ИК " & ИК
        Return 0
    End Function

    Public Sub OleDeattach()
        Enabled = False
    End Sub

    Public Function OlePing() As Boolean
        Return НаСвязи()
    End Function

    Public Function OleCurState() As Boolean
        Return НаСвязи()
    End Function

    Public Function OleDataCount(ByVal Документ As Integer) As Integer
        If Not НаСвязи() Then Return -1
        Return Записи("doc" & Документ & ".txt").Length
    End Function

    Public Function OleRecordsCount(ByVal База As Integer) As Integer
        If Not НаСвязи() Then Return -1
        Return Записи("base" & База & ".txt").Length
    End Function

    Public Function OleDocToFile(ByVal Документ As Integer, ByVal Путь As String) As Integer
        If Not НаСвязи() Then Return 0
        File.WriteAllLines(Путь, Записи("doc" & Документ & ".txt"))
        Return 1
    End Function

    Public Function OleClearDoc(ByVal Документ As Integer) As Integer
        If Not НаСвязи() Then Return 0
        File.WriteAllText(Файл("doc" & Документ & ".txt"), "")
        Return 1
    End Function

    Public Function OleGetFreeMem() As Integer
        If Not НаСвязи() Then Return 0
        Dim Занято As Long = 0
        For Each Имя As String In Directory.GetFiles(Папка())
            Занято += New FileInfo(Имя).Length
        Next
        Return CInt(Память - Занято)
    End Function
End Class
