' Builds short, reproducible descriptions of fictional targets from word lists and handles the
' form's buttons and links. target is the core: it opens one seeded Random and draws every choice
' from it. It writes a noun phrase and one or two features, then a few category sentences. Helpers
' such as family, motive, splic and the name generators get their seeds from that same generator,
' so one seed fixes the whole paragraph. fullName follows the same scheme for names. The click
' handlers copy or save whatever text is in contentBox, or open a web page.
Partial Public Class AssassinTargetGen
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' gender picks the pronoun set, 0 for female and 1 for male, and must be 0 or 1. Every draw
    ''' comes from one Random(seed), and helper calls are seeded from it, so the same seed and gender
    ''' always rebuild the same text.
    ''' </summary>
    Private Function target(ByVal gender As Integer, ByVal seed As Integer) As String
        ' The paragraph is built by plain string concatenation in the order the draws happen.
        ' Reordering any draw changes every later choice for the same seed.
        Dim sb As String = ""
        ' Every random choice below, and every seed passed to a helper, comes from this one
        ' generator. That shared sequence is what makes the output repeatable.
        Dim rand As New Random(seed)

        'Generic Strings
        Dim pers() As String = {"brave", "strong", "intelligent", "compassionate", "sly", "famous", "infamous", "paranoid", "crazy", "cowardly", "drunken", "flirtatious", "oddball", "honest", "chivalrous", "idealistic", "foolish", "wise", "charismatic", "unlucky", "lucky", "clumsy", "cynical", "trusting", "naive", "fanatical", "talkative", "taciturn", "optimistic", "gloomy", "energetic", "quirky", "fearless", "skillfull", "outgoing", "attractive", "blessed", "misguided", "curious", "arrogant", "sarcastic", "cold-hearted", "fiesty", "powerful", "strange", "honorable", "mysterious", "clever", "sly", "irritable", "greedy", "pessimistic", "ambitious", "lazy", "poor", "broken-hearted", "traumatized", "smug", "capricious", "pious", "treacherous", "lovestruck", "seductive", "shy", "easygoing", "neurotic", "pious", "stoic", "boisterous", "devout", "deluded", "good-hearted", "well-intentioned", "proud", "humble", "melancholy", "ill-reputed", "strikingly attractive", "ugly", "incredily attractive", "lustful", "egotistical", "righteous", "manipulative", "restless", "evil", "malicious", "scheming", "terrible", "vicious", "cruel", "disreputable"}
        Dim heights() As String = {"tall", "short", "tall", "very tall", "very short", "tall", "short"}
        Dim body() As String = {"lanky", "willowy", "squat", "solidly-built", "muscular", "thin", "stocky", "broad-shouldered", "pudgy", "wiry"}
        Dim traits() As String = {"a kind smile", "a striking scar", "an obvious birthmark", "freckles", "a number of scars", "an interesting tattoo", "numerous tattoos", "a cheerful smile", "a sardonic smile", "a jagged scar", "a missing tooth", "pierced ears", "a pierced nose", "a pierced lip", "an interesting piercing", "several piercings", "an honest face", "a shifty expression", "a small tic", "a small tattoo", "a small scar", "glasses", "large ears", "laugh lines", "haunted features", "angular features", "dimples", "an easy smile", "a shy smile", "open features", "closed features"}
        Dim skin() As String = {"pale skin", "tanned skin", "dark skin", "ebony skin", "brown skin", "golden skin", "golden-brown skin", "pasty skin", "tanned skin", "tanned skin", "dark skin", "ivory skin", "ruddy skin", "fair skin", "ashen skin", "sallow skin", "dusky skin", "bronzed skin"}
        Dim hair() As String = {"brown hair", "auburn hair", "red hair", "red-blond hair", "blond hair", "strawberry blond hair", "golden hair", "bronze hair", "copper hair", "silver hair", "white hair", "black hair", "jet black hair", "platinum blond hair", "dark brown hair", "light brown hair", "medium brown hair", "dark blond hair", "dirty blond hair", "dark red hair", "fiery red hair", "brown-black hair", "grey hair"}
        Dim eyes() As String = {"brown eyes", "green eyes", "brown eyes", "green eyes", "hazel eyes", "blue eyes", "grey eyes", "blue-grey eyes", "blue-green eyes", "grey-green eyes", "light green eyes", "pale green eyes", "bright green eyes", "dark green eyes", "sea green eyes", "forest green eyes", "light brown eyes", "dark brown eyes", "coffee brown eyes", "chocolate brown eyes", "soft brown eyes", "sharp green eyes", "sharp blue eyes", "bright blue eyes", "piercing blue eyes", "pale blue eyes", "light blue eyes", "dark blue eyes", "deep blue eyes", "soft blue eyes", "moss green eyes", "sky blue eyes", "pale grey eyes", "dark gray eyes", "dark hazel eyes", "bright hazel eyes", "sharp hazel eyes", "mismatched eyes", "violet eyes", "golden eyes", "silver eyes", "almost black eyes", "charcoal grey eyes", "amber-colored eyes", "yellow eyes", "bronze eyes", "copper-colored eyes"}

        ' The hair, skin and eye lists are folded into traits so that one draw can pick any kind
        ' of feature. The separate lists are still used below to choose a second feature of a
        ' different kind.
        traits = array_merge(traits, hair)
        traits = array_merge(traits, skin)
        traits = array_merge(traits, eyes)

        ' True until some adjective has been written. It decides whether the next adjective needs
        ' a leading comma or an article, and whether the role still needs its own article.
        Dim noAdjective As Boolean = True

        Dim targets() As String = {"druid", "thief", "moneylender", "bard", "sorceror", "witch", "wizard", "hunter", "singer", "general", "bandit", "knight", "squire", "tailor", "seer", "mage", "noble", "servant", "slave", "assassin", "priest", "cleric", "rogue", "archer", "swordsman", "barbarian", "farmer", "shepherd", "alchemist", "soldier", "mercenary", "pirate", "sailor", "apprentice", "carpenter", "blacksmith", "merchant", "beggar", "athlete", "minstrel", "jester", "gambler", "scout", "wanderer", "cook", "acrobat", "inventor", "judge", "poet", "artist", "sculptor", "warrior", "courtesan", "butcher", "baker", "teacher", "innkeeper", "stablehand", "advocate", "guide", "physician", "apothecary", "herbalist", "miller", "carter", "messenger", "actor", "guard", "trader", "jeweler", "smuggler", "crafter", "politician", "falconer", "astrologer", "psychic", "ranger"}
        Dim categories() As String = {"likes", "dislikes", "hobby", "sin", "stat", "motive", "family"}
        ' Seven flags, indexed 0 to 6, one for each entry in categories.
        Dim categoryUsed(6) As Boolean
        Dim characteristics() As String = {"charismatic", "strong", "brave", "agile", "tough", "smart", "wise", "fast", "stubborn", "competent", "shy", "confident", "friendly", "graceful", "honest", "trusting", "funny", "creative", "reliable"}
        Dim sins() As String = {"lust", "wrath", "avarice", "vanity", "sloth", "envy", "gluttony"}
        Dim tastes() As String = {"dudes/damsels in distress", "cute and fuzzy things", "runaways and orphans", "shiny stuff", "the adoration of the masses", "wild animals of any sort", "large cities", "get rich quick schemes", "irony", "obscure trivia", "expensive but uneccessary things", "creepy crawly things", "the 'bad boy/girl' look", "total innocence", "challenges", "flattery", "any sort of aristocracy", "tortured pasts", "gratuitous violence", "sappy romantic things", "lost causes", "foriegn customs/accents", "happy endings", "members of the opposite sex", "members of the same sex", "strict regulations", "the status quo", "complete honesty", "foolish bravery", "fancy parties", "rainy days", "friendly strangers", "blind faith", "mysticism", "gambling", "winter", "stoicism", "excessive alcohol", "elaborate schemes", "strict codes of honor", "romanticized outlaws", "spicy food", "mysteries", "summer", "autumn", "spring"}
        Dim hobbies() As String = {"going to the theatre", "sewing", "knitting", "cooking", "stargazing", "collecting trivia", "whittling", "playing an instrument", "singing", "dancing", "painting", "writing poetry", "writing", "drawing", "sculpting", "sailing", "hiking", "exploring", "teaching", "collecting gossip", "reading", "studying languages", "studying botany", "gardening", "following politics", "collecting oddities", "studying geography", "solving puzzles", "collecting stories", "ghost-hunting", "traveling", "studying philosophy", "gaming", "experimenting with chemicals", "experimenting with pyrotechnics", "landscaping", "eavesdropping", "fighting", "brawling", "dueling"}
        Dim mentioned As Integer
        Dim heshe() As String = {"she", "he"}
        Dim hisher() As String = {"her", "his"}

        'Generates a random target based on the seed integer
        Dim role As String = targets(rand.Next(0, targets.Length))

        'What follows is a fairly contrived sentence.
        'I find the answer to a lot of my own questions is "pretend
        'it never happened".

        If rand.Next(0, 2) = 1
            ' Each of the three adjective groups (height, build, personality) has an independent
            ' one-in-two chance. The phrase can therefore hold zero to three adjectives, for
            ' example "a tall, wiry, cynical".
            sb = sb + "a "
            sb = sb + heights(rand.Next(0, heights.Length))
            noAdjective = False
        End If

        If rand.Next(0, 2) = 1
            If noAdjective = False Then
                ' An earlier adjective already supplied the article, so this one only needs a
                ' separating comma.
                sb = sb + ", "
            Else
                sb = sb + "a "
            End If
            sb = sb + body(rand.Next(0, body.Length))
            noAdjective = False
        End If

        If rand.Next(0, 2) = 1
            If noAdjective = False Then
                ' Because an article is already present, the personality word only gets a comma.
                ' Otherwise makeGrammar picks "a" or "an" for it, as in "an idealistic".
                sb = sb + ", " + pers(rand.Next(0, pers.Length))
            Else
                sb = sb + makeGrammar(pers(rand.Next(0, pers.Length)))
            End If

            noAdjective = False
        End If

        ' None of the three adjectives was drawn, so the article must agree with the role itself.
        ' For example "alchemist" gives "an alchemist" and "thief" gives "a thief".
        If noAdjective = True
            sb = sb + "a"

            ' Only lowercase vowels are checked. The role list is all lowercase.
            If "aeiou".Contains(role(0))
                sb = sb + "n"
            End If

        End If

        sb = sb + " " + role

        ' This can be any feature, hair, skin or eye entry.
        Dim trait As String = traits(rand.Next(0, traits.Length))

        ' The first feature always appears, giving text such as "a bard with freckles".
        sb = sb + " with " + trait

        ' Next(0, 3) returns 0, 1 or 2, so a second feature is added one time in three.
        If rand.Next(0, 3) = 1
            sb = sb + " and "

            ' The second feature is chosen by the kind of the first. Eyes draw from the first 71
            ' merged traits, hair gives an eye entry, skin draws from the first 29 merged traits,
            ' and any other feature gives a hair entry.
            If trait.Contains("eyes")
                sb = sb + traits(rand.Next(0, 71))
            ElseIf trait.Contains("hair")
                sb = sb + eyes(rand.Next(0, eyes.Length))
            ElseIf trait.Contains("skin")
                sb = sb + traits(rand.Next(0, 29))
            Else
                sb = sb + hair(rand.Next(0, hair.Length))
            End If

        End If

        ' This closes the description sentence before the category sentences start.
        sb = sb + ". "

        ' The first draw returns 1 or 2 and the second returns 1 to 3, so c runs from 2 to 5. The
        ' loop then runs c + 1 times, which is 3 to 6 categories.
        Dim c As Integer = rand.Next(1, 3) + rand.Next(1, 4)

        For x As Integer = 0 To c
            ' A category is picked at random. The retry loop below skips any category that has
            ' already been used.
            mentioned = rand.Next(0, categories.Length)

            'Why in the love of christ I gotta do this a second time?
            While categoryUsed(mentioned) = True
                ' At most 6 of the 7 categories are ever requested, so an unused one always
                ' remains and this loop ends.
                mentioned = rand.Next(0, categories.Length)
            End While

            ' The category is marked as used so that no sentence type repeats within one
            ' paragraph.
            categoryUsed(mentioned) = True

            Select Case categories(mentioned)
                Case "motive"
                    ' rand.Next with no arguments returns a non-negative Integer. It serves as the
                    ' helper's seed, so the helper's text also depends only on the original seed.
                    sb = sb + ucfirst(heshe(gender)) + " is" + motive(gender, rand.Next)
                Case "family"
                    ' The sentences for this category come entirely from family, which builds them
                    ' from its own seeded generator.
                    sb = sb + family(gender, rand.Next)
                Case "likes"
                    ' Three verb forms are chosen with equal chance. The object text is then
                    ' joined from tastes.
                    sb = sb + ucfirst(heshe(gender))

                    Select Case rand.Next(0, 3)
                        Case 0 'likes
                            sb = sb + " likes "
                        Case 1 'is a sucker for
                            sb = sb + " is a sucker for "
                        Case 2 'loves
                            sb = sb + " loves "
                    End Select

                    ' Joins one to three entries of tastes, seeded from rand.
                    sb = sb + splic(tastes, 1, 3, rand.Next) + ". "
                Case "dislikes"
                    sb = sb + ucfirst(heshe(gender))

                    ' This mirrors the likes branch with negative verbs. Because it draws from the
                    ' same tastes list, dislikes and likes can name the same thing.
                    Select Case rand.Next(0, 3)
                        Case 0 'dislikes
                            sb = sb + " dislikes "
                        Case 1 'is annoyed by
                            sb = sb + " is annoyed by "
                        Case 2 'hates
                            sb = sb + " hates "
                    End Select

                    sb = sb + splic(tastes, 1, 3, rand.Next) + ". "
                Case "sin"

                    ' The possessive pronoun is capitalised because this text starts a sentence.
                    sb = sb + ucfirst(hisher(gender)) + " favourite sin is "

                    sb = sb + sins(rand.Next(0, sins.Length)) + ". "
                Case "hobby"
                    ' This sentence starts with "One of", so the pronoun stays lowercase.
                    sb = sb + "One of " + hisher(gender) + " hobbies is "

                    sb = sb + hobbies(rand.Next(0, hobbies.Length)) + ". "
                Case "stat"
                    sb = sb + ucfirst(heshe(gender)) + " is "

                    ' The first trait is always stated positively. The second may be negated by
                    ' the optional "not".
                    Dim stat As Integer = rand.Next(0, characteristics.Length)
                    sb = sb + characteristics(stat) + " and "

                    If rand.Next(0, 2) = 1
                        sb = sb + " not "
                    End If

                    Dim stat2 As Integer
                    ' The second trait is redrawn until it differs from the first, so the sentence
                    ' never pairs a trait with itself. The list has 19 entries, so the loop ends
                    ' quickly.
                    Do
                        stat2 = rand.Next(0, characteristics.Length)
                    Loop While stat = stat2

                    sb = sb + "very " + characteristics(stat2) + ". "
            End Select
        Next

        ' Two line breaks separate this paragraph from the next one in the output.
        Return sb + vbCrLf + vbCrLf
    End Function


    ''' <summary>
    ''' Produces two sentences about relatives. Its own Random comes from the caller's seed, so the
    ''' text is fixed by that seed and gender. gender indexes two-element arrays and must be 0 or 1.
    ''' </summary>
    Private Function family(ByVal gender As Integer, ByVal seed As Integer) As String
        Dim sb As String = ""
        Dim rand As New Random(seed)

        Dim targets() As String = {"druid", "thief", "moneylender", "bard", "sorceror", "witch", "wizard", "hunter", "singer", "general", "bandit", "knight", "squire", "tailor", "seer", "mage", "noble", "servant", "slave", "assassin", "priest", "cleric", "rogue", "archer", "swordsman", "barbarian", "farmer", "shepherd", "alchemist", "soldier", "mercenary", "pirate", "sailor", "apprentice", "carpenter", "blacksmith", "merchant", "beggar", "athlete", "minstrel", "jester", "gambler", "scout", "wanderer", "cook", "acrobat", "inventor", "judge", "poet", "artist", "sculptor", "warrior", "courtesan", "butcher", "baker", "teacher", "innkeeper", "stablehand", "advocate", "guide", "physician", "apothecary", "herbalist", "miller", "carter", "messenger", "actor", "guard", "trader", "jeweler", "smuggler", "crafter", "politician", "falconer", "astrologer", "psychic", "ranger"}
        ' Sister, brother and cousin each appear twice, so they are drawn more often than other
        ' relatives.
        Dim families() As String = {"mother", "father", "former lover", "sister", "brother", "cousin", "sister", "brother", "cousin", "uncle", "aunt", "nephew", "niece", "grandmother", "grandfather", "great-grandmother", "great-grandfather"}
        ' Each status carries its own link letters, either a space or "n". Prefixed with "a", this
        ' gives "a famous" or "an infamous" without any vowel check.
        Dim status() As String = {" famous", "n infamous", " disreputable", " failed", " successful", " moderately successful", " dedicated", " very popular", " very unpopular", "n accomplished", " well-known", " mediocre", " well-liked", " generally disliked", " beloved", " hated", " popular", "n unpopular", " gifted", "n experienced", " competent", "n incompetent", "n expert", " talented", " feared", " skillful", " terrible", "n adept", "n inept", " bungling", "n admired", " reviled"}
        ' Three of the four entries are "is", so a relative is described in the present tense
        ' three times in four.
        Dim relationVerb() As String = {"is", "is", "is", "was"}
        Dim status2() As String = {"a good relationship", "a strained relationship", "barely kept in touch", "mostly lost touch", "not kept in touch", "recently had a fight", "had many fights", "many differences of opinion", "a very strong relationship", "a deep bond", "a tenuous relationship", "a troubled relationship", "deliberately lost touch", "cut off all contact", "a close relationship", "a chilled relationship", "an amicable relationship"}
        Dim family1 As String
        Dim family2 As String

        family1 = families(rand.Next(0, families.Length))

        ' The capitalised possessive comes first because it starts the sentence. A two-element
        ' array indexed by gender picks "Her " or "His ".
        sb = sb + (New String() {"Her ", "His "})(gender) + family1 + " " + relationVerb(rand.Next(0, relationVerb.Length)) + " a" + status(rand.Next(0, status.Length)) + " " + targets(rand.Next(0, targets.Length))

        sb = sb + " and " + (New String() {"her ", "his "})(gender)

        family2 = families(rand.Next(0, families.Length))

        ' When the second relative repeats the first, it is renamed. A parent becomes
        ' "step-mother" or "step-father", and anyone else becomes, for example, "other cousin".
        If family2 = family1 Then
            If family2 = "father" Or family2 = "mother" Then
                family2 = "step-" + family2
            Else
                family2 = "other " + family2
            End If
        End If

        sb = sb + family2 + " " + relationVerb(rand.Next(0, relationVerb.Length)) + " a" + status(rand.Next(0, status.Length)) + " " + targets(rand.Next(0, targets.Length))
        sb = sb + ". "
        ' The relationship phrase comes from gen over status2, seeded from this function's
        ' generator.
        sb = sb + (New String() {"She", "He"})(gender) + " has " + gen(status2, rand.Next) + " with " + (New String() {"her ", "his "})(gender)

        ' The relationship names the first relative with chance 1/2 and the second with 1/4. In
        ' the remaining 1/4 of cases, gen draws a relative from families instead.
        If rand.Next(0, 2) = 1
            sb = sb + family1
        ElseIf rand.Next(0, 2) = 1
            sb = sb + family2
        Else
            sb = sb + gen(families, rand.Next)
        End If

        sb = sb + ". "
        Return sb

    End Function

    ''' <summary>
    ''' Builds a full name from the seed and gender alone. The first draw chooses between two
    ''' first-name generators with equal chance, and each generator gets a seed from the same
    ''' Random.
    ''' </summary>
    Private Function fullName(ByVal gender As Integer, ByVal seed As Integer) As String
        Dim rand As New Random(seed)
        Dim personName As String = ""

        If rand.Next(0, 2) = 1
            personName += genModernFirstName (gender, rand.Next)
        Else
            personName += genName(gender, rand.Next)
        End If

        ' The surname gets the next seed from rand, so it depends only on the outer seed and not
        ' on the gender.
        personName += " " + genLastName(rand.Next)

        Return personName
    End Function

    Private Sub linklbl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles linklbl.Click
        ' Hands a web address to the shell, which opens it with the system's default handler.
        System.Diagnostics.Process.Start("http://fabledworks.example/")
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        ' Does the same as linklbl_Click, but for a different address.
        System.Diagnostics.Process.Start("http://fabled.example/")
    End Sub

    Private Sub copyBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles copyBtn.Click
        ' Clipboard.SetText throws when the text is empty, so nothing is copied before a Generate.
        If contentBox.Text <> "" Then
            Clipboard.SetText(contentBox.Text)
        End If
    End Sub

    ''' <summary>
    ''' Nothing happens unless the user confirms the dialog. Cancelling leaves the file system
    ''' untouched.
    ''' </summary>
    Private Sub SaveButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveButton.Click
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The text box writes its contents to the chosen path. Any existing file there is
            ' replaced, since the dialog returned that name.
            contentBox.SaveFile(SaveFileDialog1.FileName)

            If MsgBox("Results saved as " + SaveFileDialog1.FileName + vbCrLf + vbCrLf + "Open file?",  _
        MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' Opens the saved file with whatever program the system associates with its
                ' extension.
                System.Diagnostics.Process.Start(SaveFileDialog1.FileName)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Uppercases only the first character and keeps the rest as it is. For example, "she" becomes
    ''' "She". s must be non-empty, because indexing character 0 of an empty string throws.
    ''' </summary>
    Private Function ucfirst(ByVal s As String) As String
        Return s.ToUpper()(0) + s.Remove(0, 1)
    End Function

    ''' <summary>
    ''' Adds the indefinite article from the first letter only, checking lowercase vowels. For
    ''' example, "idealistic" becomes "an idealistic" and "brave" becomes "a brave". str must be
    ''' non-empty.
    ''' </summary>
    Private Function makeGrammar(ByVal str As String) As String
        Dim newString As String
        newString = "a"
        If "aeiou".Contains(str(0)) Then newString += "n"

        Return newString + " " + str
    End Function
End Class
