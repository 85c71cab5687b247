''' <summary>
''' Drives citylist.Form1 through its combo boxes, found by control name, and checks what the form
''' lists and shows. Started creates and shows a new form. Items reads a combo's entries as strings,
''' and Choose sets its SelectedIndex so the form reacts as it would to a user's pick. Two tests
''' change files on disk: one rewrites cityCode.json beside the executable and restores it in
''' Finally, and the other builds a temporary skin folder and makes a folder inside it the current
''' directory.
''' </summary>
Public Class Form1Tests
    Private Shared Function Started() As citylist.Form1
        Dim form As New citylist.Form1
        ' Show runs the form's Load handling before any test reads the controls.
        form.Show()
        Return form
    End Function

    Private Shared Function Items(form As Form, name As String) As String()
        Return CType(form.Controls(name), ComboBox).Items.Cast(Of String)().ToArray()
    End Function

    Private Shared Sub Choose(form As Form, name As String, index As Integer)
        ' Setting SelectedIndex raises the combo's selection events, so the form handles the
        ' choice as it would a user's pick.
        CType(form.Controls(name), ComboBox).SelectedIndex = index
    End Sub

    <Fact>
    Public Sub StartFixesCountryAndListsEachProvinceOnce()
        Using form = Started()
            Dim country = CType(form.Controls("ComboBoxCountry"), ComboBox)
            Assert.Equal("中国", country.Text)
            Assert.False(country.Enabled)
            Assert.Equal({"北京", "广东", "上海"}, Items(form, "ComboBoxPro"))
            Assert.False(form.Controls("LabelCode").Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingProvinceListsItsCitiesInFileOrder()
        Using form = Started()
            Choose(form, "ComboBoxPro", 1)
            Assert.Equal({"广州", "深圳", "珠海"}, Items(form, "ComboBoxCity"))
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingCityShowsItsCode()
        Using form = Started()
            Choose(form, "ComboBoxPro", 1)
            Choose(form, "ComboBoxCity", 1)
            Assert.True(form.Controls("LabelCode").Visible)
            Assert.Equal("101280601", form.Controls("LabelCode").Text)
            ' Choosing a province again hides the code label until a city is chosen.
            Choose(form, "ComboBoxPro", 0)
            Assert.False(form.Controls("LabelCode").Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ProvinceThatComesAgainStaysOneEntryAndKeepsFileOrder()
        Dim data = Path.Combine(Application.StartupPath, "cityCode.json")
        Dim shipped = File.ReadAllText(data)
        Try
            ' Province A comes twice, with its keys in a different order the second time, and a C
            ' record follows the closing bracket. The test expects A to appear once in its first
            ' position and C not to appear.
            File.WriteAllText(data, String.Join(vbLf, {"[",
                "{", """province"": ""A"",", """cityName"": ""a1"",", """cityCode"": ""1""", "},",
                "{", """province"": ""B"",", """cityName"": ""b1"",", """cityCode"": ""2""", "},",
                "{", """cityCode"": ""3"",", """cityName"": ""a2"",", """province"": ""A""", "}",
                "]", "{", """province"": ""C"",", """cityName"": ""c1"",", """cityCode"": ""4""", "}"}))
            Using form = Started()
                Assert.Equal({"A", "B"}, Items(form, "ComboBoxPro"))
                ' cityCode(0) holds the first listed province's codes in file order, so "1" then
                ' "3".
                Assert.Equal({"1", "3"}, form.cityCode(0))
                Choose(form, "ComboBoxPro", 0)
                Assert.Equal({"a1", "a2"}, Items(form, "ComboBoxCity"))
            End Using
        Finally
            ' The shipped file is written back even when an assertion fails.
            File.WriteAllText(data, shipped)
        End Try
    End Sub

    <Fact>
    Public Sub ChangeCodeReplacesTheSkinsCityCodeInc()
        Dim skin = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim inc = Path.Combine(skin, "@Resources", "Include", "Weather", "CityCode.inc")
        ' The form runs with this folder as its working directory and must reach CityCode.inc from
        ' there.
        Dim config = Path.Combine(skin, "天气")
        Directory.CreateDirectory(Path.GetDirectoryName(inc))
        Directory.CreateDirectory(config)
        File.WriteAllText(inc, "[Variables]" & vbLf & "code=101010100" & vbLf & "city=北京" & vbLf & "old=1" & vbLf)
        Dim before = Environment.CurrentDirectory
        Try
            Environment.CurrentDirectory = config
            Using form = Started()
                Choose(form, "ComboBoxPro", 1)
                Choose(form, "ComboBoxCity", 2)
                Assert.True(form.ChangeCode())
            End Using
            ' The old= line is gone, and code and city now hold Guangdong's third city, 珠海, with
            ' code 101280701.
            Assert.Equal({"[Variables]", "code=101280701", "city=珠海"}, File.ReadAllLines(inc))
        Finally
            ' The working directory is set back before the delete, because the delete removes the
            ' folder it pointed into.
            Environment.CurrentDirectory = before
            Directory.Delete(skin, True)
        End Try
    End Sub
End Class
