' Builds a random assassination-contract description in the form's rich text box: a button click
' rolls a target, a client and a motive category, joins them into one string, then bolds the
' section headings. The helpers pick items from string arrays with their own seeded Random
' instances. splic and doublesplic draw several distinct items and join them as an English list
' such as "a, b and c". Each helper gets a seed drawn from its caller's generator, so one click's
' whole output follows from the click's single unseeded generator.
Option Strict On
Option Explicit On
Partial Public Class AssassinTargetGen
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Allocates exactly the combined length and copies array2 in right after array1; for the 19
    ''' pros and 17 cons in motive this yields 36 entries, pros first.
    ''' </summary>
    Private Function array_merge(ByVal array1() As String, ByVal array2() As String) As String()
        Dim combined(array1.Length + array2.Length - 1) As String
        array1.CopyTo(combined, 0)
        array2.CopyTo(combined, array1.Length)
        Return combined
    End Function
    ''' <summary>
    ''' Draws between min and max distinct entries inclusive, blanking each pick in the caller's
    ''' array so it cannot repeat. The array must hold at least max non-empty entries, or the retry
    ''' loop never ends.
    ''' </summary>
    Public Function splic(ByRef stuff() As String, ByVal min As Integer, ByVal max As Integer, ByVal seed As Integer) As String
        Dim str As String = ""
        Dim rng As New Random(seed)
        ' numItems is the last loop index, one less than the count; with min 2 and max 4, Next
        ' returns 2 to 4 and numItems is 1 to 3.
        Dim numItems As Integer = (rng.Next(min, max + 1) - 1)
        For i As Integer = 0 To numItems

            Dim r As Integer = rng.Next(0, stuff.Length)
            While stuff(r) = ""
                r = rng.Next(0, stuff.Length)
            End While
            str = str + stuff(r)
            stuff(r) = ""
            ' Separators depend on position: for three items (numItems 2), i=0 adds ", ", i=1 adds
            ' " and ", i=2 adds nothing, giving "a, b and c"; two items give "a and b".
            If i < (numItems - 1) Then
                str = str + ", "
            ElseIf i < numItems Then
                str = str + " and "
            End If
        Next
        Return str
    End Function
    ''' <summary>
    ''' Works like splic, but each drawn item may be preceded by a random adjective. Adjectives are
    ''' not blanked, so the same one can appear twice.
    ''' </summary>
    Public Function doublesplic(ByRef stuff() As String, ByVal adj() As String, ByVal adjchance As Integer, ByVal min As Integer, ByVal max As Integer, ByVal seed As Integer) As String
        Dim str As String = ""
        Dim rng As New Random(seed)
        Dim numItems As Integer = (rng.Next(min, max + 1) - 1)
        For i As Integer = 0 To numItems
            ' The chance is one in adjchance because only the value 1 passes; motive passes 2, so
            ' about half the items get an adjective.
            If rng.Next(0, adjchance) = 1 Then
                str = str + adj(rng.Next(0, adj.Length)) + " "
            End If
            Dim r As Integer = rng.Next(0, stuff.Length)
            While stuff(r) = ""
                r = rng.Next(0, stuff.Length)
            End While
            str = str + stuff(r)
            stuff(r) = ""
            If i < (numItems - 1) Then
                str = str + ", "
            ElseIf i < numItems Then
                str = str + " and "
            End If
        Next
        Return str
    End Function
    ''' <summary>
    ''' Returns one uniformly chosen entry; the array is not modified.
    ''' </summary>
    Public Function gen(ByVal stuff() As String, ByVal seed As Integer) As String
        Dim rng As New Random(seed)
        Return stuff(rng.Next(0, stuff.Length))
    End Function
    ''' <summary>
    ''' Bolds only the first match of toBold. If it is absent, nothing changes.
    ''' </summary>
    Private Sub bold(ByVal toBold As String)
        Dim boldFont As New Font(contentBox.Font, FontStyle.Bold)
        If contentBox.Find(toBold) <> -1 Then
            contentBox.SelectionStart = contentBox.Find(toBold)
            contentBox.SelectionLength = toBold.Length
            contentBox.SelectionFont = boldFont
        End If
    End Sub
    ''' <summary>
    ''' gender 0 selects the female word and 1 the male word in every two-element pronoun array
    ''' below.
    ''' </summary>
    Private Function motive(ByVal gender As Integer, ByVal seed As Integer) As String
        Dim motiveStr As String = ""
        Dim rng As New Random(seed)
        Dim pros As String() = New String() {"compassion", "love", "honor", "loyalty", "integrity", "duty", "fear", "loneliness", "curiousity", _
                                             "stubbornness", "idealism", "desire to prove " + New String() {"herself ", "himself"}(gender), "zealotry", "wanderlust", "impatience", "faith", "boredom", "desire for knowledge", "competetiveness"}
        Dim cons As String() = New String() {"pride", "anger", "vengeance", "greed", "lust", "envy", "suspicion", "paranoia", "mischief", "ambition", "despair", "resentment", "loathing", "self-hatred", "jealousy", "bloodlust", "insanity"}
        ' combined is rebuilt on each call, so the entries blanked by doublesplic do not carry
        ' over to the next motive.
        Dim combined As String() = array_merge(pros, cons)
        Dim discussion As String() = New String() {"This stems from a recent incident.", "These feelings have recently gotten much stronger.", "This stems from a long-ago incident.", New String() {"She", "He"}(gender) + " is not being honest with " + New String() {"herself", "himself"}(gender) + " about " + New String() {"her", "his"}(gender) + " primary motive.", New String() {"She", "He"}(gender) + " is up-front about at least one of these reasons.", New String() {"She", "He"}(gender) + " is being manipulated by someone else.", New String() {"She", "He"}(gender) + " doubts " + New String() {"her", "his"}(gender) + " own motives.", New String() {"She", "He"}(gender) + " is trying to supress at least one of these.", New String() {"She", "He"}(gender) + " is not entirely aware of all of these.", "The last motive is the most relevant.", "The first motive is the most relevant.", New String() {"She", "He"}(gender) + " is very self-aware about all of this.", "Two of these stem from conflicting sources.", "Most of these stem from the same source.", New String() {"Her", "His"}(gender) + " primary motive fluctuates wildly.", New String() {"She", "He"}(gender) + " assumes all others have the same motives.", New String() {"She", "He"}(gender) + " is trying to overcome at least one of these.", New String() {"She", "He"}(gender) + " is trying to overcome the first one.", New String() {"She", "He"}(gender) + " is trying to overcome the last one.", "At least one of these is due to a falsehood " + New String() {"she", "he"}(gender) + " believes.", New String() {"She", "He"}(gender) + " is unaware of at least one of these.", "One of these recently changed.", "The first of these is the least relevant.", "The last of these is the least relevant."}
        Dim adjectives As String() = New String() {"misplaced", "confused", "mild", "very strong", "twisted", "overpowering", "deep-seated", "unlikely", "feigned", "artificial", "overwhelming", "perverse"}
        ' Picks two to four distinct motives from the merged list, with a one-in-two adjective
        ' chance for each.
        motiveStr = motiveStr + " motivated by " + doublesplic(combined, adjectives, 2, 2, 4, rng.Next) + ". "
        ' Adds one discussion sentence in about half the cases.
        If rng.Next(0, 2) = 1 Then
            motiveStr = motiveStr + discussion(rng.Next(0, discussion.Length)) + " "
        End If
        Return motiveStr
    End Function

    Private Sub genBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles genBtn.Click
        contentBox.Text = ""
        ' Unseeded, so each click gives a different result, while every helper below is seeded
        ' from it.
        Dim rng As New Random
        Dim str As String = "The Target: "
        Dim gender As Integer = rng.Next(0, 2)
        str += fullName(gender, rng.Next()) + " is " + target(gender, rng.Next())
        ' The client's gender is rolled on its own, separate from the target's gender.
        str += "The Client: " + fullName(rng.Next(0, 2), rng.Next())
        str += vbCrLf + vbCrLf
        str += "The Motive: " + New String() {"Wealth", "Power or Position", "Personal Relationships/History", "Revenge", "Self-Protection", "Witnessed Something", "Other"}(rng.Next(0, 7))
        contentBox.Text = str

        ' Bolding must come after Text is set, because bold searches the current contents for each
        ' heading.
        bold("The Target: ")
        bold("The Client: ")
        bold("The Motive: ")


    End Sub
End Class
