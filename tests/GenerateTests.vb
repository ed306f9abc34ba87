Imports System.Reflection
Imports System.Text.RegularExpressions

Public Class GenerateTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit creates this class anew for each test, so each test gets its own form, which Dispose
    ''' releases.
    ''' </summary>
    Private ReadOnly form As New Global.AssassinTargetGen.AssassinTargetGen()

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
    End Sub

    Private Function Description(ByVal gender As Integer, ByVal seed As Integer) As String
        ' Reaches the non-public target method by reflection, passing gender then seed, and
        ' returns its text.
        Return CStr(GetType(Global.AssassinTargetGen.AssassinTargetGen).GetMethod("target", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, New Object() {gender, seed}))
    End Function

    <Fact>
    Public Sub GenerateWritesANewSheetWithBoldHeadings()
        form.Show()
        Dim sheet As RichTextBox = CType(form.Controls("contentBox"), RichTextBox)
        CType(form.Controls("genBtn"), Button).PerformClick()
        Dim first As String = sheet.Text

        ' Requires two line breaks between the sections, with one of the seven motive labels
        ' ending the text.
        Assert.Matches("^The Target: \S.* is \S[^\r\n]*\r?\n\r?\nThe Client: \S.*\r?\n\r?\nThe Motive: (Wealth|Power or Position|Personal Relationships/History|Revenge|Self-Protection|Witnessed Something|Other)$", first)
        For Each heading As String In {"The Target: ", "The Client: ", "The Motive: "}
            sheet.Select(sheet.Find(heading), heading.Length)
            Assert.True(sheet.SelectionFont.Bold, heading)
        Next
        ' Offset 12 is the length of "The Client: ", so this checks that the name's first
        ' character is not bold.
        sheet.Select(sheet.Find("The Client: ") + 12, 1)
        Assert.False(sheet.SelectionFont.Bold)

        CType(form.Controls("genBtn"), Button).PerformClick()
        Assert.NotEqual(first, sheet.Text)
    End Sub

    <Fact>
    Public Sub MotiveSentenceNamesItsSubject()
        Dim seen As Integer = 0
        ' Seeds 0 to 400 for both genders give 802 descriptions; more than 100 of them must name a
        ' motive for the pronoun check to count.
        For seed As Integer = 0 To 400
            For gender As Integer = 0 To 1
                Dim text As String = Description(gender, seed)
                If text.Contains("motivated by") Then
                    seen += 1
                    Assert.Contains(New String() {"She", "He"}(gender) + " is motivated by ", text)
                End If
            Next
        Next
        Assert.True(seen > 100)
    End Sub

    <Fact>
    Public Sub LeadingWordTakesAOrAn()
        For seed As Integer = 0 To 400
            Dim words() As String = Description(seed Mod 2, seed).Split(" "c)
            ' The article must be "an" before a lowercase vowel and "a" otherwise.
            Assert.Equal(If("aeiou".Contains(words(1)(0)), "an", "a"), words(0))
        Next
    End Sub

    <Fact>
    Public Sub SplicJoinsMinToMaxItems()
        For seed As Integer = 0 To 200
            Dim items() As String = {"a", "b", "c", "d", "e", "f", "g", "h"}
            Dim joined As String = form.splic(items, 1, 3, seed)
            ' splic blanks each item it picks, so the count of empty entries is how many it took.
            Dim taken As Integer = items.Count(Function(item) item = "")
            Assert.InRange(taken, 1, 3)
            Assert.Matches("^[a-h]((, [a-h])* and [a-h])?$", joined)
            ' Each taken letter must appear once in the joined text, so no item repeats.
            Assert.Equal(taken, Regex.Matches(joined, "\b[a-h]\b").Count)
        Next
    End Sub
End Class
