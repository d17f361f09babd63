Imports Xunit
Imports CuteSMSManager.Functions

''' <summary>The date and text rules that the date filters and the register rest on.</summary>
Public Class RulesTests
    <Fact>
    Public Sub TypedDatesAreNormalised()
        Dim year As Integer = Date.Today.Year
        ' Eight digits are read as day, month and year, and slashes are put in.
        Assert.Equal("25/12/2023", SetDate("25122023"))
        Assert.Equal("01/02/2024", SetDate("31022024"))
        ' Without a year, the current year is used, and day and month are padded to two digits.
        Assert.Equal("05/03/" & year, SetDate("5/3"))
        Assert.Equal("01/12/2025", SetDate("1/12/2025"))
        ' From "123", the first two digits are the day and the last is the month.
        Assert.Equal("12/03/" & year, SetDate("123"))
        ' A lone day takes this month and year.
        Assert.Equal("07/" & Format(Date.Today, "MM") & "/" & year, SetDate("7"))
        ' Blank input gives an empty string.
        Assert.Equal("", SetDate(" "))
    End Sub

    <Fact>
    Public Sub DatesAreConvertedDayFirst()
        Assert.Equal(New Date(2023, 12, 25), ConvertDate("25/12/2023"))
        ' An empty date gives 11/11/1111 rather than failing.
        Assert.Equal(New Date(1111, 11, 11), ConvertDate(""))
        ' Where the culture's date separator is a dot; on the forms' thread, which answers an error box.
        Assert.Equal(New Date(2023, 12, 25), Run(Function()
                                                     Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
                                                     ' With a culture that uses dots, the text is still
                                                     ' read day first.
                                                     Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
                                                     Try
                                                         Return ConvertDate("25.12.2023")
                                                     Finally
                                                         Threading.Thread.CurrentThread.CurrentCulture = culture
                                                     End Try
                                                 End Function))
    End Sub

    <Fact>
    Public Sub TrimAllDropsSpacesAndPunctuation()
        ' TrimAll drops spaces, punctuation and tabs, and upper-cases what remains.
        Assert.Equal("ABCD", TrimAll("a.b-c d"))
        Assert.Equal("X1", TrimAll(" x(1)?" & vbTab))
    End Sub
End Class
