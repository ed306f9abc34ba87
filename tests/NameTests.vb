''' <summary>
''' Checks that the name generators are deterministic: fixed gender and seed values give fixed
''' names, and two calls with the same arguments agree for seeds 1 to 200. It also checks that
''' genName accepts gender 2. For seeds 0 to 300, the same seed must give the same name, and the
''' name must never contain the two surname tables' first entries joined together.
''' </summary>
Public Class NameTests
    Private ReadOnly generator As New Global.AssassinTargetGen.AssassinTargetGen()

    <Fact>
    Public Sub SameGenderAndSeedGiveTheSameNameOnEveryCall()
        Assert.Equal("Ilaenan", generator.genName(0, 0))
        Assert.Equal("Ilaenus", generator.genName(1, 0))
        Assert.Equal("Phylicia", generator.genModernFirstName(0, 0))
        Assert.Equal("Nigel", generator.genModernFirstName(1, 0))
        Assert.Equal("Hornsheep", generator.genLastName(0))
        For seed As Integer = 1 To 200
            Assert.Equal(generator.genName(seed Mod 2, seed), generator.genName(seed Mod 2, seed))
            Assert.Equal(generator.genModernFirstName(seed Mod 2, seed), generator.genModernFirstName(seed Mod 2, seed))
            Assert.Equal(generator.genLastName(seed), generator.genLastName(seed))
        Next
    End Sub

    <Fact>
    Public Sub GenNameTakesGenderTwoAsEither()
        ' A gender left at 2 would take both surname tables at index 0, "ra" and "om".
        For seed As Integer = 0 To 300
            Dim name As String = generator.genName(2, seed)
            Assert.Equal(name, generator.genName(2, seed))
            Assert.DoesNotContain("raom", name)
        Next
    End Sub
End Class
