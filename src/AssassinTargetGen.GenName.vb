' Builds a pseudo-random name by joining up to six syllable fragments, each picked from a fixed
' array by one Random seeded with the caller's value, so the same gender and seed give back the
' same name. Draws happen in a fixed order, so adding, removing or reordering any r.Next call
' changes the name produced for every existing seed.
Partial Public Class AssassinTargetGen
    Inherits Form

    Public Function genName(ByVal gender As Integer, ByVal seed As Integer)
        'seed is used so that the result is always the name we choose to save
        'this is important because the name changes based on the random count
        Dim r As New Random(seed)
        Dim first_name_part_one() As String = {"D", "R", "K", "T", "N", "B", "L", "S", "J", "C", "Z", _
        "Ch", "Tr", "Dr", "Th", "F", "M", "P", "G", "V", "Fr", "Fl", "Kr", "Cr", "Sh", "Ar", "Al", "El", _
        "Er", "En", "X", "Ad", "An", "Or", "Ael", "Is", "Il", "In", "Aer", "Id", "D", "R", "K", "T", "N", _
        "M", "L", "Sc", "J", "C"}
        Dim first_name_part_two() As String = {"a", "e", "i", "o", "u", "y", "ae", "a", "ou", "ea", "a", "e", "i", "o", "ai", "ae", "a", "oa", "ea"}
        Dim first_name_part_three() As String = {"r", "l", "k", "n", "m", "t", "v", "z", "d", "ll", "mn", "tr", _
                "kl", "ch", "sh", "th", "rr", "nd", "s", "ss", "x", "ck", "r", "sk", "t", _
                "nd", "kr", "l", "z", "r", "nc", "k", "n", "m", "t", "v", "z", "d", "ph", _
                "r", "l", "k", "n", "m", "t", "v", "z", "d", "ll", "ss", "n", "s", "ly", "yl", "yr", "ry", "nn", "ns", "ndr"}
        Dim first_name_part_four() As String = {"an", "ar", "er", "in", "ax", "el", "el", "il", "in", "er", "ar", "an", "el", "or", _
                "ur", "ix", "en", "i", "if", "al", "e", "y", "oe", "av", "ev", "y", "im", _
                "ol", "ac", "oc", "ic", "ael", "ael", "ak", "ual", "oal", ""}
        Dim last_name_part_one() As String = {"ra", "a", "an", "n", "en", "ri", "li", "la", "a", "ea", "es", _
                "as", "ai", "er", "ah", "in", "u", "us", "ai", "on", "i", "ath", "eth", _
                "ah", "a", "ae", "ra", "a", "an", "n", _
                ""}
        Dim last_name_part_two() As String = {"om", "o", "ro", "n", "on", "ri", "li", "lo", "o", "us", "es", _
                "us", "ai", "er", "oh", "ao", "u", "us", "ai", "on", "i", "ath", "eth", _
                "o", "or", "os", "n", "o", "us", "um", _
                ""}

        ' Gender 2 means either, and it is replaced by a 0 or 1 draw before any fragment is
        ' picked, so this extra draw shifts every later one.
        If gender = 2 Then
            gender = r.Next(0, 2)
        End If

        Dim first_name_part_one_counter As Integer = r.Next(0, first_name_part_one.Length)
        Dim first_name_part_two_counter As Integer = r.Next(0, first_name_part_two.Length)
        Dim first_name_part_three_counter As Integer

        ' In eight of nine draws the third fragment is random; otherwise it is fixed at index 10,
        ' which is "mn".
        If r.Next(0, 9) <> 1 Then
            first_name_part_three_counter = r.Next(0, first_name_part_three.Length)
        Else
            first_name_part_three_counter = 10
        End If

        Dim first_name_part_four_counter As Integer

        ' Half the time the fourth fragment is random; otherwise index 36, the trailing empty
        ' string, leaves it out.
        If r.Next(0, 2) = 1 Then
            first_name_part_four_counter = r.Next(0, first_name_part_four.Length)
        Else
            first_name_part_four_counter = 36
        End If

        Dim last_name_part_one_counter As Integer
        Dim last_name_part_two_counter As Integer
        '33.3% chance of a last name. Saving ~2/3 times is better than saving always since there are characters we
        'need to specifically save once on everyone else.
        If r.Next(0, 3) = 1 Then
            Select Case gender
                Case 0
                    last_name_part_one_counter = r.Next(0, last_name_part_one.Length)
                    last_name_part_two_counter = 30
                Case 1
                    last_name_part_two_counter = r.Next(0, last_name_part_two.Length)
                    last_name_part_one_counter = 30
            End Select
        Else
            ' Index 30 is the empty string in both arrays, so the result is the first name alone.
            last_name_part_one_counter = 30
            last_name_part_two_counter = 30
        End If
        ' Fragments are joined with no space. For example, counters 0, 0, 0, 36, 30, 30 give "D" &
        ' "a" & "r" & "" & "" & "" = "Dar".
        Dim the_full_name As String = _
            first_name_part_one(first_name_part_one_counter) & _
            first_name_part_two(first_name_part_two_counter) & _
            first_name_part_three(first_name_part_three_counter) & _
            first_name_part_four(first_name_part_four_counter) & _
            last_name_part_one(last_name_part_one_counter) & _
            last_name_part_two(last_name_part_two_counter)
        Return the_full_name
    End Function

End Class
