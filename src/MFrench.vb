''' <summary>
''' Loads one of two hard-coded French-to-English vocabulary sets into the shared VocabData list, as
''' pairs of a French Question and its English Answer. GetVocabData draws a random number and calls
''' one of the two private fillers. Each filler walks a running index from 0 to 99 and writes one
''' pair per slot. Both fillers cover the same slot range, so whichever ran last decides the whole
''' list, and GetVocabData must run before VocabData is read if a fresh set is wanted. Every Catch
''' here hands the error to HandleException with the module name, and none of them rethrows.
''' </summary>
Module MFrench
    ''' <summary>
    ''' Passed to HandleException so that reported errors name this module.
    ''' </summary>
    Private _strModuleName As String = "MFrench"

    ''' <summary>
    ''' Fills the shared VocabData list from one of the two sets, chosen at random. Failures during
    ''' the fill are caught and reported inside DataSet1 and DataSet2, not by this catch.
    ''' </summary>
    Public Sub GetVocabData()

        'get a set of vocab data by randomly choosing one of the existing datasets
        Dim intGoodCalls, intRand As Integer

        ' Only the random pick and the Select can throw into this Catch, because each filler traps
        ' its own errors. A fill that fails partway still returns here normally, so GetVocabData
        ' ends as though it succeeded and leaves a list that is only partly overwritten.
        Try
            'initialize good call count
            intGoodCalls = 0
            intRand = 0

            ' Rnd returns a Single from 0 up to but not including 1, so 2 * Rnd() + 1 lies in [1,
            ' 3) and Int truncates it to 1 or 2. For example, Rnd() = 0.73 gives 2.46, which
            ' becomes 2. Each set is therefore picked about half the time. Without an earlier
            ' Randomize call, Rnd gives the same sequence on every run, so the first pick repeats
            ' from one launch to the next.
            intRand = Int(2 * Rnd() + 1)

            'set data to point to vocab set selected
            Select Case intRand
                ' Either set overwrites slots 0 to 99 in full, so after a successful call the list
                ' holds that set alone.
                Case 1 : DataSet1()
                ' Case 2 is taken when Rnd() is 0.5 or more. For example, 0.5 gives 2 * 0.5 + 1 =
                ' 2.0, which Int keeps as 2, while 0.4999 gives 1.9998, which is truncated to 1
                ' and sent to DataSet1. Rnd never reaches 1, so the value 3 cannot occur.
                Case 2 : DataSet2()
                ' The formula above yields only 1 or 2. If its range is widened without a matching
                ' Case, this branch does nothing and VocabData keeps whatever it held before the
                ' call.
                Case Else

            End Select

        Catch tmpException As Exception
            ' The third argument is 0 in every Catch of this module. The Sub has no return value,
            ' so a caller learns of a failure only through whatever HandleException does with the
            ' report.
            HandleException(_strModuleName, tmpException, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Fills VocabData slots 0 through 99, exactly 100 entries, each with a French Question and its
    ''' English Answer. DataSet2 writes the same 100 slots, so calling either set replaces
    ''' everything the other left there. If one list grows or shrinks, the two must stay the same
    ''' length, or the slots the shorter one skips keep stale entries. VocabData must also have room
    ''' for the highest index written, or that write throws.
    ''' </summary>
    Private Sub DataSet1()
        'Dataset1 contains French vocab

        Try
            ' The index starts at 0 and is advanced by one before every later entry, which keeps
            ' the entries contiguous. Removing an entry's two assignments but not its i += 1
            ' leaves that slot unwritten. Removing the i += 1 alone makes the next entry overwrite
            ' this one.
            Dim i As Integer = 0
            ' Slot 0 is written before any increment; the 99 increments below take i to 99 at the
            ' last entry.
            VocabData(i).Question = "brun"
            ' Both members are set for every slot, so after a full run no slot keeps half of an
            ' older pair. The code writes into existing elements and never creates one, so each
            ' slot must already be able to take these assignments.
            VocabData(i).Answer = "brown"

            ' Slot 1. The first eight entries, slots 0 to 7, are colour words, and the next group
            ' starts at slot 8.
            i += 1
            VocabData(i).Question = "gris"
            VocabData(i).Answer = "gray"

            i += 1
            VocabData(i).Question = "rouge"
            VocabData(i).Answer = "red"

            i += 1
            VocabData(i).Question = "jaune"
            VocabData(i).Answer = "yellow"

            i += 1
            VocabData(i).Question = "vert"
            VocabData(i).Answer = "green"

            i += 1
            VocabData(i).Question = "bleu"
            VocabData(i).Answer = "blue"

            i += 1
            VocabData(i).Question = "noir"
            VocabData(i).Answer = "black"

            i += 1
            VocabData(i).Question = "blanc"
            VocabData(i).Answer = "white"


            ' Slot 8, after the eight colour entries. The blank line above is only spacing, and
            ' the index still moves by exactly one.
            i += 1
            VocabData(i).Question = "aller"
            VocabData(i).Answer = "go"

            i += 1
            VocabData(i).Question = "arrêt"
            VocabData(i).Answer = "stop"

            i += 1
            VocabData(i).Question = "ouvrir"
            VocabData(i).Answer = "open"

            i += 1
            VocabData(i).Question = "fermer"
            VocabData(i).Answer = "close"

            i += 1
            VocabData(i).Question = "mettre"
            VocabData(i).Answer = "set"

            i += 1
            VocabData(i).Question = "bien"
            VocabData(i).Answer = "good"

            i += 1
            VocabData(i).Question = "mauvais"
            VocabData(i).Answer = "bad"


            i += 1
            ' Slot 15, the first whole phrase. Phrases share the slot range with single words, and
            ' the question mark is part of both the Question and the Answer strings.
            VocabData(i).Question = "Comment ça va?"
            VocabData(i).Answer = "How is it going?"

            i += 1
            VocabData(i).Question = "Je suis malade"
            VocabData(i).Answer = "I am sick"

            i += 1
            ' Slot 17 uses the verb from slot 11 inside a phrase. The two are separate entries
            ' with different Question strings, so changing one does not affect the other.
            VocabData(i).Question = "Fermer la porte"
            VocabData(i).Answer = "Close the door"

            i += 1
            VocabData(i).Question = "Ouvrir la fenêtre"
            VocabData(i).Answer = "Open the window"


            i += 1
            VocabData(i).Question = "manger"
            VocabData(i).Answer = "eat"

            i += 1
            VocabData(i).Question = "midi"
            VocabData(i).Answer = "noon"


            i += 1
            ' Slot 21. The accented letter is stored as written, so the source file has to stay in
            ' an encoding that keeps it, or the Question text changes.
            VocabData(i).Question = "fâché"
            VocabData(i).Answer = "mad"


            i += 1
            VocabData(i).Question = "detester"
            VocabData(i).Answer = "dislike"


            i += 1
            VocabData(i).Question = "amour"
            VocabData(i).Answer = "love"


            i += 1
            VocabData(i).Question = "aider"
            VocabData(i).Answer = "help"

            i += 1
            VocabData(i).Question = "télé"
            VocabData(i).Answer = "television"


            i += 1
            VocabData(i).Question = "auto"
            VocabData(i).Answer = "car"


            i += 1
            VocabData(i).Question = "reveille"
            VocabData(i).Answer = "wake up"


            i += 1
            VocabData(i).Question = "couche"
            VocabData(i).Answer = "go to bed"


            i += 1
            VocabData(i).Question = "habillé"
            VocabData(i).Answer = "get dressed"


            i += 1
            VocabData(i).Question = "travailler"
            VocabData(i).Answer = "work"

            i += 1
            VocabData(i).Question = "gauche"
            VocabData(i).Answer = "left"


            i += 1
            VocabData(i).Question = "droite"
            VocabData(i).Answer = "right"


            i += 1
            VocabData(i).Question = "descendre"
            VocabData(i).Answer = "go down"


            i += 1
            VocabData(i).Question = "ecouter"
            VocabData(i).Answer = "listen"

            i += 1
            ' Slot 35. The apostrophe sits inside the string literal, so VB does not treat it as
            ' the start of a comment.
            VocabData(i).Question = "l'école"
            VocabData(i).Answer = "the school"

            i += 1
            VocabData(i).Question = "ma maison"
            VocabData(i).Answer = "my house"


            i += 1
            VocabData(i).Question = "ami"
            VocabData(i).Answer = "friend"


            'days of week
            i += 1
            ' Slot 38. The seven days fill slots 38 to 44 in calendar order starting from Sunday,
            ' and the twelve months follow at slots 45 to 56.
            VocabData(i).Question = "dimanche"
            VocabData(i).Answer = "Sunday"


            i += 1
            VocabData(i).Question = "lundi"
            VocabData(i).Answer = "Monday"


            i += 1
            VocabData(i).Question = "mardi"
            VocabData(i).Answer = "Tuesday"


            i += 1
            VocabData(i).Question = "mercredi"
            VocabData(i).Answer = "Wednesday"

            i += 1
            VocabData(i).Question = "jeudi"
            VocabData(i).Answer = "Thursday"


            i += 1
            VocabData(i).Question = "vendredi"
            VocabData(i).Answer = "Friday"


            i += 1
            VocabData(i).Question = "samedi"
            VocabData(i).Answer = "Saturday"


            'months
            i += 1
            ' Slot 45. The French Questions are lower case here while the English Answers are
            ' capitalised, and each string is stored exactly as typed.
            VocabData(i).Question = "janvier"
            VocabData(i).Answer = "January"


            i += 1
            VocabData(i).Question = "février"
            VocabData(i).Answer = "February"


            i += 1
            VocabData(i).Question = "mars"
            VocabData(i).Answer = "March"


            i += 1
            VocabData(i).Question = "avril"
            VocabData(i).Answer = "April"

            i += 1
            VocabData(i).Question = "mai"
            VocabData(i).Answer = "May"


            i += 1
            VocabData(i).Question = "juin"
            VocabData(i).Answer = "June"


            i += 1
            VocabData(i).Question = "juillet"
            VocabData(i).Answer = "July"

            i += 1
            VocabData(i).Question = "août"
            VocabData(i).Answer = "August"


            i += 1
            VocabData(i).Question = "septembre"
            VocabData(i).Answer = "September"


            i += 1
            VocabData(i).Question = "octobre"
            VocabData(i).Answer = "October"


            i += 1
            VocabData(i).Question = "novembre"
            VocabData(i).Answer = "November"


            i += 1
            VocabData(i).Question = "décembre"
            VocabData(i).Answer = "December"


            i += 1
            ' Slot 57, a sentence that sits between the months and the continent names at slots 58
            ' to 63.
            VocabData(i).Question = "Où allez-vous?"
            VocabData(i).Answer = "Where are you going?"


            i += 1
            VocabData(i).Question = "l'asie"
            VocabData(i).Answer = "Asia"


            i += 1
            VocabData(i).Question = "amérique du nord"
            VocabData(i).Answer = "North America"


            i += 1
            VocabData(i).Question = "l'amérique du sud"
            VocabData(i).Answer = "South America"


            i += 1
            VocabData(i).Question = "l'europe"
            VocabData(i).Answer = "Europe"

            i += 1
            VocabData(i).Question = "l'afrique"
            VocabData(i).Answer = "Africa"


            i += 1
            VocabData(i).Question = "australie"
            VocabData(i).Answer = "Australia"


            i += 1
            ' Slot 64. A multi-word Question can pair with a one-word Answer, because entries do
            ' not need matching word counts.
            VocabData(i).Question = "se raser"
            VocabData(i).Answer = "shave"


            i += 1
            VocabData(i).Question = "se laver"
            VocabData(i).Answer = "wash"


            i += 1
            VocabData(i).Question = "se baigner"
            VocabData(i).Answer = "bathe"


            i += 1
            ' Slot 67. The animals run to slot 73, and the food group starts at slot 74.
            VocabData(i).Question = "chien"
            VocabData(i).Answer = "dog"

            i += 1
            VocabData(i).Question = "vache"
            VocabData(i).Answer = "cow"


            i += 1
            VocabData(i).Question = "cochon"
            VocabData(i).Answer = "pig"


            i += 1
            VocabData(i).Question = "cheval"
            VocabData(i).Answer = "horse"


            i += 1
            VocabData(i).Question = "chat"
            VocabData(i).Answer = "cat"


            i += 1
            VocabData(i).Question = "souris"
            VocabData(i).Answer = "mouse"


            i += 1
            VocabData(i).Question = "chèvre"
            VocabData(i).Answer = "goat"


            'food
            i += 1
            VocabData(i).Question = "pomme"
            VocabData(i).Answer = "apple"

            i += 1
            VocabData(i).Question = "banane"
            VocabData(i).Answer = "banana"


            i += 1
            VocabData(i).Question = "ananas"
            VocabData(i).Answer = "pineapple"


            i += 1
            VocabData(i).Question = "lait"
            VocabData(i).Answer = "milk"

            i += 1
            VocabData(i).Question = "oeufs"
            VocabData(i).Answer = "eggs"


            i += 1
            VocabData(i).Question = "eau"
            VocabData(i).Answer = "water"


            i += 1
            VocabData(i).Question = "pain"
            VocabData(i).Answer = "bread"


            i += 1
            ' Slot 81, a full sentence inside the food group. Its position only fixes which slot
            ' it fills.
            VocabData(i).Question = "Je veux un sandwich"
            VocabData(i).Answer = "I want a sandwich"

            i += 1
            VocabData(i).Question = "merci"
            VocabData(i).Answer = "thank you"


            i += 1
            VocabData(i).Question = "s'il vous plait"
            VocabData(i).Answer = "please"

            i += 1
            VocabData(i).Question = "bonjour"
            VocabData(i).Answer = "hello"


            i += 1
            VocabData(i).Question = "téléphone"
            VocabData(i).Answer = "telephone"


            i += 1
            VocabData(i).Question = "calculatrice"
            VocabData(i).Answer = "calculator"


            i += 1
            VocabData(i).Question = "ordinateur"
            VocabData(i).Answer = "computer"


            i += 1
            ' Slot 88. The family words run from here to the final entry at slot 99.
            VocabData(i).Question = "soeur"
            VocabData(i).Answer = "sister"

            i += 1
            VocabData(i).Question = "frère"
            VocabData(i).Answer = "brother"


            i += 1
            VocabData(i).Question = "mere"
            VocabData(i).Answer = "mother"


            i += 1
            VocabData(i).Question = "père"
            VocabData(i).Answer = "father"

            i += 1
            VocabData(i).Question = "tante"
            VocabData(i).Answer = "aunt"


            i += 1
            VocabData(i).Question = "oncle"
            VocabData(i).Answer = "uncle"


            i += 1
            VocabData(i).Question = "grandmère"
            VocabData(i).Answer = "grandmother"


            i += 1
            VocabData(i).Question = "grandpère"
            VocabData(i).Answer = "grandfather"


            i += 1
            VocabData(i).Question = "fille"
            VocabData(i).Answer = "girl"


            i += 1
            VocabData(i).Question = "garcon"
            VocabData(i).Answer = "boy"


            i += 1
            VocabData(i).Question = "homme"
            VocabData(i).Answer = "man"


            i += 1
            ' Last entry, slot 99. A new entry added after it needs its own i += 1 and a VocabData
            ' with at least 101 elements.
            VocabData(i).Question = "femme"
            VocabData(i).Answer = "woman"
        Catch tmpException As Exception
            ' Any failure, such as an index past the end of VocabData, stops the fill at the entry
            ' where it happens. Slots from there on keep their previous contents, and the error is
            ' reported here instead of reaching GetVocabData.
            HandleException(_strModuleName, tmpException, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Same layout as DataSet1: 100 entries in slots 0 through 99, one Question and one Answer per
    ''' slot. Keep the count equal to DataSet1's, so that neither set leaves behind entries from the
    ''' other.
    ''' </summary>
    Private Sub DataSet2()
        'Dataset2 contains French vocab

        Try
            ' Restarts at slot 0, so this set overwrites exactly the slots DataSet1 uses.
            Dim i As Integer = 0

            ' This set's first pair lands in slot 0. Clothing words fill slots 0 to 18, and the
            ' accessories follow at slots 19 to 22.
            VocabData(i).Question = "manteau"
            VocabData(i).Answer = "coat"

            i += 1
            VocabData(i).Question = "imperméable"
            VocabData(i).Answer = "raincoat"

            i += 1
            VocabData(i).Question = "blouson"
            VocabData(i).Answer = "jacket"

            i += 1
            VocabData(i).Question = "anarak"
            VocabData(i).Answer = "ski jacket"


            i += 1
            VocabData(i).Question = "pull"
            VocabData(i).Answer = "sweater"

            i += 1
            VocabData(i).Question = "pantalons"
            VocabData(i).Answer = "pants"


            i += 1
            VocabData(i).Question = "jean"
            VocabData(i).Answer = "jeans"


            i += 1
            ' Slot 7, a three-word Question whose two-word Answer fills the same single slot as
            ' any one-word pair.
            VocabData(i).Question = "maillot de bain"
            VocabData(i).Answer = "bathing suit"


            i += 1
            VocabData(i).Question = "chaussettes"
            VocabData(i).Answer = "socks"


            i += 1
            VocabData(i).Question = "chaussures"
            VocabData(i).Answer = "shoes"

            i += 1
            VocabData(i).Question = "tennis"
            VocabData(i).Answer = "sneakers"

            i += 1
            VocabData(i).Question = "bottes"
            VocabData(i).Answer = "boots"

            i += 1
            VocabData(i).Question = "sandales"
            VocabData(i).Answer = "sandals"

            i += 1
            VocabData(i).Question = "pyjama"
            VocabData(i).Answer = "pajamas"

            i += 1
            VocabData(i).Question = "chapeau"
            VocabData(i).Answer = "hat"

            i += 1
            VocabData(i).Question = "lunettes"
            VocabData(i).Answer = "glasses"

            i += 1
            ' Slot 16 extends the Question of slot 15 with extra words. They are two distinct
            ' entries with distinct Answers.
            VocabData(i).Question = "lunettes de soleil"
            VocabData(i).Answer = "sunglasses"


            i += 1
            VocabData(i).Question = "gants"
            VocabData(i).Answer = "gloves"

            i += 1
            VocabData(i).Question = "moufles"
            VocabData(i).Answer = "mittens"


            i += 1
            VocabData(i).Question = "portefeuille"
            VocabData(i).Answer = "wallet"

            i += 1
            VocabData(i).Question = "sac à main"
            VocabData(i).Answer = "purse"

            i += 1
            VocabData(i).Question = "porte-documents"
            VocabData(i).Answer = "briefcase"

            i += 1
            VocabData(i).Question = "parapluie"
            VocabData(i).Answer = "umbrella"

            i += 1
            ' Slot 23. Sentences take slots 23 to 27, and short question and reply words follow at
            ' slots 28 to 32.
            VocabData(i).Question = "Je ne parle pas français"
            ' The apostrophe in the Answer is inside the literal and is kept as part of the text.
            VocabData(i).Answer = "I don't speak French"

            i += 1
            VocabData(i).Question = "Parlez-vous anglais?"
            VocabData(i).Answer = "Do you speak English?"


            i += 1
            VocabData(i).Question = "Encore une fois"
            VocabData(i).Answer = "One more time"

            i += 1
            VocabData(i).Question = "Je ne sais pas"
            VocabData(i).Answer = "I don't know"

            i += 1
            VocabData(i).Question = "J'ai une question"
            VocabData(i).Answer = "I have a question"

            i += 1
            VocabData(i).Question = "oui"
            VocabData(i).Answer = "yes"

            i += 1
            VocabData(i).Question = "non"
            VocabData(i).Answer = "no"


            i += 1
            VocabData(i).Question = "qui"
            VocabData(i).Answer = "who"

            i += 1
            VocabData(i).Question = "pourquoi"
            VocabData(i).Answer = "why"

            i += 1
            VocabData(i).Question = "rendez-vous"
            VocabData(i).Answer = "go to"


            'classroom
            i += 1
            ' Slot 33. The classroom heading covers only slots 33 to 36. The kitchen items follow
            ' at slots 37 to 40, and classroom words resume at slot 41 and run through slot 55.
            VocabData(i).Question = "un bureau"
            VocabData(i).Answer = "desk"

            i += 1
            VocabData(i).Question = "chaise"
            VocabData(i).Answer = "chair"

            i += 1
            VocabData(i).Question = "lampe"
            VocabData(i).Answer = "lamp"

            i += 1
            VocabData(i).Question = "étagère"
            VocabData(i).Answer = "bookshelf"

            'kitchen
            i += 1
            VocabData(i).Question = "cuisinière"
            VocabData(i).Answer = "stove"

            i += 1
            VocabData(i).Question = "four"
            VocabData(i).Answer = "oven"

            i += 1
            VocabData(i).Question = "réfrigérateur"
            VocabData(i).Answer = "refrigerator"

            i += 1
            VocabData(i).Question = "évier"
            VocabData(i).Answer = "sink"

            i += 1
            ' Slot 41 has the same Answer as slot 33. Within this set an Answer therefore does not
            ' identify a single entry, although the two Questions differ.
            VocabData(i).Question = "bureau"
            VocabData(i).Answer = "desk"


            i += 1
            VocabData(i).Question = "pupitre"
            VocabData(i).Answer = "student desk"


            i += 1
            VocabData(i).Question = "tableau"
            VocabData(i).Answer = "chalkboard"


            i += 1
            VocabData(i).Question = "craie"
            VocabData(i).Answer = "chalk"


            i += 1
            VocabData(i).Question = "carte"
            VocabData(i).Answer = "map"

            i += 1
            VocabData(i).Question = "salle de classe"
            VocabData(i).Answer = "classroom"


            i += 1
            VocabData(i).Question = "professeur"
            VocabData(i).Answer = "teacher"


            i += 1
            VocabData(i).Question = "livre"
            VocabData(i).Answer = "book"


            i += 1
            VocabData(i).Question = "cahier"
            VocabData(i).Answer = "notebook"


            i += 1
            VocabData(i).Question = "classeur"
            VocabData(i).Answer = "binder"


            i += 1
            VocabData(i).Question = "papier"
            VocabData(i).Answer = "paper"

            i += 1
            VocabData(i).Question = "stylo"
            VocabData(i).Answer = "pen"

            i += 1
            VocabData(i).Question = "crayon"
            VocabData(i).Answer = "pencil"


            i += 1
            VocabData(i).Question = "gomme"
            VocabData(i).Answer = "eraser"


            i += 1
            VocabData(i).Question = "examen"
            VocabData(i).Answer = "test"


            i += 1
            ' Slot 56. Farewell words fill slots 56 to 59, and feeling words follow at slots 60 to
            ' 64.
            VocabData(i).Question = "au revoir"
            VocabData(i).Answer = "good-bye"


            i += 1
            VocabData(i).Question = "salut"
            VocabData(i).Answer = "bye"


            i += 1
            VocabData(i).Question = "bonne nuit"
            VocabData(i).Answer = "good night"


            i += 1
            VocabData(i).Question = "adieu"
            VocabData(i).Answer = "farewell"


            i += 1
            VocabData(i).Question = "heureux"
            VocabData(i).Answer = "happy"

            i += 1
            VocabData(i).Question = "fatigué"
            VocabData(i).Answer = "tired"

            i += 1
            VocabData(i).Question = "triste"
            VocabData(i).Answer = "sad"

            i += 1
            VocabData(i).Question = "assuré"
            VocabData(i).Answer = "confident"

            i += 1
            VocabData(i).Question = "tranquille"
            VocabData(i).Answer = "calm"


            i += 1
            VocabData(i).Question = "chez moi"
            VocabData(i).Answer = "at my house"


            i += 1
            VocabData(i).Question = "grand"
            VocabData(i).Answer = "big"


            i += 1
            VocabData(i).Question = "petit"
            VocabData(i).Answer = "small"


            i += 1
            VocabData(i).Question = "jeune"
            VocabData(i).Answer = "young"


            i += 1
            VocabData(i).Question = "bébé"
            VocabData(i).Answer = "baby"


            i += 1
            VocabData(i).Question = "avant"
            VocabData(i).Answer = "forward"


            i += 1
            VocabData(i).Question = "Pardon"
            VocabData(i).Answer = "Excuse me"


            i += 1
            VocabData(i).Question = "Vous avez raison"
            VocabData(i).Answer = "You are right"


            i += 1
            ' Slot 73, a question whose punctuation ends both the French and the English text.
            VocabData(i).Question = "Quelle heure est-il?"
            VocabData(i).Answer = "What time is it?"


            i += 1
            VocabData(i).Question = "ce soir"
            VocabData(i).Answer = "this evening"


            i += 1
            VocabData(i).Question = "hier soir"
            VocabData(i).Answer = "tonight"


            i += 1
            VocabData(i).Question = "Où est le bureau?"
            VocabData(i).Answer = "Where is the office?"


            i += 1
            ' Slot 77. Body-part words take the remaining 23 slots, 77 through 99.
            VocabData(i).Question = "cheveux"
            VocabData(i).Answer = "hair"


            i += 1
            VocabData(i).Question = "tête"
            VocabData(i).Answer = "head"


            i += 1
            VocabData(i).Question = "visage"
            VocabData(i).Answer = "face"


            i += 1
            VocabData(i).Question = "yeux"
            VocabData(i).Answer = "eyes"


            i += 1
            VocabData(i).Question = "nez"
            VocabData(i).Answer = "nose"


            i += 1
            VocabData(i).Question = "joue"
            VocabData(i).Answer = "cheek"


            i += 1
            VocabData(i).Question = "bouche"
            VocabData(i).Answer = "mouth"


            i += 1
            VocabData(i).Question = "lèvre"
            VocabData(i).Answer = "lip"


            i += 1
            VocabData(i).Question = "dent"
            VocabData(i).Answer = "tooth"

            i += 1
            VocabData(i).Question = "oreille"
            VocabData(i).Answer = "ear"


            i += 1
            VocabData(i).Question = "cou"
            VocabData(i).Answer = "neck"


            i += 1
            VocabData(i).Question = "poitrine"
            VocabData(i).Answer = "chest"


            i += 1
            VocabData(i).Question = "estomac"
            VocabData(i).Answer = "stomach"

            i += 1
            VocabData(i).Question = "bras"
            VocabData(i).Answer = "arm"


            i += 1
            VocabData(i).Question = "épaule"
            VocabData(i).Answer = "shoulder"


            i += 1
            VocabData(i).Question = "coude"
            VocabData(i).Answer = "elbow"


            i += 1
            VocabData(i).Question = "poignet"
            VocabData(i).Answer = "wrist"


            i += 1
            VocabData(i).Question = "main"
            VocabData(i).Answer = "hand"


            i += 1
            VocabData(i).Question = "doigt"
            VocabData(i).Answer = "finger"

            i += 1
            ' Slot 96. Three more increments bring the index to exactly 99, the top slot that both
            ' sets write.
            VocabData(i).Question = "ongle"
            VocabData(i).Answer = "fingernail"


            i += 1
            VocabData(i).Question = "pouce"
            VocabData(i).Answer = "thumb"

            i += 1
            VocabData(i).Question = "dos"
            VocabData(i).Answer = "back"


            i += 1
            ' Last entry, slot 99, matching the last slot DataSet1 writes.
            VocabData(i).Question = "jambe"
            VocabData(i).Answer = "leg"

        Catch tmpException As Exception
            ' As in DataSet1, a failure leaves the slots from the failing entry onward unchanged,
            ' and the error is reported here.
            HandleException(_strModuleName, tmpException, 0)
        End Try

    End Sub


End Module
