''' <summary>
''' A settings form for choosing a city's code. On load it reads comma-delimited tokens from a
''' JSON-like file beside the executable into parallel per-record lists. It then groups the cities
''' by province into jagged arrays and fills the province box. Picking a province fills the city
''' box, and picking a city shows that city's code. The Yes button writes the code and the city name
''' to a variables file, launches an external refresh command and ends the app.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Distinct province names in order of first appearance; the province combo box index is the
    ''' first index of cityName, cityCode and cities.
    ''' </summary>
    Public province() As String = {}
    Public provinces As Integer
    ''' <summary>
    ''' Jagged arrays where each row is one province and each column is one city, both in file
    ''' order, so a combo box index pair addresses both.
    ''' </summary>
    Public cityName(-1)() As String
    Public cities() As Integer = {}
    Public pingyin(-1)() As String
    Public cityCode(-1)() As String
    Public a As Integer = 0
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Initform()
        Dim cityList As String
        Dim linestr As String = ""
        Dim splitstr As String = "{}[],"
        Dim provincelist() As String = {}
        Dim namelist() As String = {}
        Dim pinyinlist() As String = {}
        Dim codelist() As String = {}
        Dim i As Integer = 0
        Dim k As Integer

        ' Input splits on commas, so every field in the file arrives as a separate token.
        cityList = Application.StartupPath & "\cityCode.json"          '载入省、城市等文件

        Dim flag As Boolean
        If System.IO.File.Exists(cityList) Then                       '检查是否有城市列表文件
            FileOpen(1, cityList, OpenMode.Input)
            Do While Not EOF(1)
                Input(1, linestr)
                linestr = Getstring(linestr)
                ' A closing bracket at the top level ends the whole read, and an opening brace
                ' starts one record.
                If linestr.Equals("]") Then
                    Exit Do
                ElseIf linestr.Equals("{") Then   '开始读取{
                    Dim temp() As String = {}
                    Dim times As Integer = 0
                    Do While Not EOF(1)
                        Input(1, linestr)
                        linestr = Getstring(linestr)
                        ' A token that is punctuation only, such as "{" or "]", is dropped. Only a
                        ' token containing "}", or the end of the file, ends the record.
                        If splitstr.Contains(linestr) Then
                            If linestr.Contains("}") Or EOF(1) Then
                                Exit Do
                            End If
                        Else
                            times = times + 1
                            ' Each ReDim Preserve leaves one spare slot at the end, so the filled
                            ' entries are 0 to times-1.
                            ReDim Preserve temp(times)
                            temp(times - 1) = linestr
                        End If
                    Loop
                    ' i counts records. Each list below is resized to i+1 and written at i-1, so a
                    ' record that lacks a key leaves that list short or holding Nothing at that
                    ' position.
                    i = i + 1
                    Dim num As Integer = times - 1
                    ' Tokens alternate key then value. Each matched key advances times past its
                    ' value. For temp = {"province","P","cityName","N"} (num = 3), index 0 stores
                    ' "P" and times becomes 1. The loop then moves to index 2, which stores "N".
                    For times = 0 To num
                        Select Case temp(times)
                            Case "province"
                                ReDim Preserve provincelist(i)
                                times = times + 1
                                provincelist(i - 1) = temp(times)
                            Case "cityName"
                                ReDim Preserve namelist(i)
                                times = times + 1
                                namelist(i - 1) = temp(times)
                            Case "cityCode"
                                ReDim Preserve codelist(i)
                                times = times + 1
                                codelist(i - 1) = temp(times)
                            Case "cityPinyin"
                                ReDim Preserve pinyinlist(i)
                                times = times + 1
                                pinyinlist(i - 1) = temp(times)
                        End Select
                    Next
                End If
            Loop
            FileClose(1)
            For k = 0 To i - 1
                ' The first record always counts as a new province. Later records count only if
                ' the linear search finds no equal name.
                If provinces = 0 Then
                    provinces += 1
                Else
                    flag = True                                '载入省份到下拉列表
                    For Each p As String In province
                        If p = provincelist(k) Then
                            flag = False
                            Exit For
                        End If
                    Next
                    If flag Then
                        provinces += 1
                    End If
                End If
                ' province grows only when the count has just risen, so duplicates are not
                ' appended.
                If provinces > province.Length Then
                    ReDim Preserve province(provinces - 1)
                    province(provinces - 1) = provincelist(k)
                End If
            Next

            ReDim cities(provinces - 1)
            ReDim cityName(provinces - 1)
            ReDim cityCode(provinces - 1)
            For k = 0 To provinces - 1

                ' A first pass counts each province's cities so that its rows can be sized exactly
                ' before they are filled.
                For m As Integer = 0 To i - 1
                    If provincelist(m) = province(k) Then
                        cities(k) += 1
                    End If
                Next
                ReDim cityName(k)(cities(k) - 1)
                ReDim cityCode(k)(cities(k) - 1)
            Next

            For k = 0 To provinces - 1    '生成城市列表

                Dim size As Integer = 0
                For m As Integer = 0 To i - 1
                    ' The scan stops once the row is full, and cities keep their file order. The
                    ' code loop below uses the same order, so names and codes stay aligned.
                    If size < cities(k) Then
                        If provincelist(m) = province(k) Then
                            cityName(k)(size) = namelist(m)
                            size += 1
                        End If
                    Else
                        Exit For
                    End If
                Next
            Next
            For k = 0 To provinces - 1

                Dim size As Integer = 0
                For m As Integer = 0 To i - 1
                    If size < cities(k) Then
                        If provincelist(m) = province(k) Then
                            cityCode(k)(size) = codelist(m)
                            size += 1
                        End If
                    Else
                        Exit For
                    End If
                Next
            Next
        Else
            MsgBox("未找到指定文件。" & Application.StartupPath)

        End If

        For Each pro As String In province
            ComboBoxPro.Items.Add(pro)
        Next
    End Sub


    Private Sub ButtonYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonYes.Click      '点击"是"
        If LabelCode.Visible Then
            If Not ChangeCode() Then Exit Sub
            Shell("C:\Program Files\Rainmeter\rainmeter.exe !refresh OfficeSuit\天气", AppWinStyle.MinimizedFocus)
            End
        Else
            MsgBox("请先选择城市！")
        End If
    End Sub


    Private Sub ButtonExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExit.Click    '点击"否"
        End
    End Sub
    Public Sub Initform()                                             '初始化窗体
        ComboBoxCountry.Items.Add("中国")
        ComboBoxCountry.SelectedIndex = 0
        ComboBoxCountry.Enabled = False
        LabelCode.Visible = False
        ComboBoxCountry.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBoxPro.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBoxCity.DropDownStyle = ComboBoxStyle.DropDownList

    End Sub

    Public Function Getstring(ByVal value As String) As String         '提取字符串
        value = value.Replace(" ", "")
        value = value.Replace("""", "")
        value = value.Replace(":", "")
        Return value
    End Function
    Public Function ChangeCode() As Boolean                          '修改天气代码和城市
        ' The relative path resolves against the process's current directory, not the executable's
        ' folder.
        Dim File As String = "..\@Resources\Include\Weather\CityCode.inc"
        Try
            ' File number 1 is also used by the loader; it is free again by this point because the
            ' loader closes it.
            FileOpen(1, File, OpenMode.Output)
            PrintLine(1, "[Variables]")
            PrintLine(1, "code=" & LabelCode.Text)
            PrintLine(1, "city=" & ComboBoxCity.Text)
            FileClose(1)

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
            ' The caller checks the False result and returns, so a failed write never runs the
            ' refresh or ends the app.
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Drops the last level path segments. For a startup path of C:\a\b\c with level 1, num = 4-1-1
    ''' = 2, so the result is C:\a\b.
    ''' </summary>
    Public Function GetPath(ByVal level As Integer) As String        '获取路径
        Dim list() As String = Split(Application.StartupPath, "\")
        Dim num As Integer = list.Length - level - 1
        ReDim Preserve list(num)
        Return Join(list, "\")
    End Function

    Private Sub ComboBoxCity_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxCity.SelectedIndexChanged
        LabelCode.Visible = True
        ' The city box was filled from cityName(province) in the same order as cityCode, so the
        ' two indexes pick the matching code.
        LabelCode.Text = cityCode(ComboBoxPro.SelectedIndex)(ComboBoxCity.SelectedIndex)
    End Sub

    Private Sub ComboBoxPro_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxPro.SelectedIndexChanged
        Dim number As Integer
        number = ComboBoxPro.SelectedIndex
        ComboBoxCity.Items.Clear()
        ' Hiding the code label marks that no city is selected, and the Yes button refuses to run
        ' until a city is chosen again.
        LabelCode.Visible = False
        Dim j As Integer

        ' The city box is rebuilt from the counted row for the chosen province.
        For j = 0 To cities(number) - 1
            ComboBoxCity.Items.Add(cityName(number)(j))
        Next
    End Sub

    Private Sub LabelCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelCode.Click
        ' Copies the shown code to the clipboard and confirms with a message.
        Clipboard.SetText(LabelCode.Text)
        MsgBox("代码已复制到剪贴板")
    End Sub
End Class
