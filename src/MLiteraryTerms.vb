''' <summary>
''' Loads a fixed list of literary terms into the shared VocabData array. The array must already
''' hold at least 100 elements, each with Question and Answer members, before GetVocabData runs. One
''' counter is stepped before every pair, so the entries land in the order written, one slot each
''' and with no gaps. Nothing is returned, and any exception ends the fill and goes to
''' HandleException under the module name, so the caller sees only a normal return. Calling it again
''' rewrites the same 100 slots with the same text.
''' </summary>
Module MLiteraryTerms
    ''' <summary>
    ''' Passed to HandleException so that reported errors name this module.
    ''' </summary>
    Private _strModuleName As String = "MLiteraryTerms"

    ''' <summary>
    ''' Fills VocabData(0) to VocabData(99) with literary terms: the question is the term's
    ''' definition, which the caller reads out, and the answer is the term, which goes on the cards.
    ''' A failure leaves the slots from the failing entry onward unchanged and is reported here.
    ''' </summary>
    Public Sub GetVocabData()

        ' Starting at -1 lets every entry use the same "i += 1" step, so the first pair lands at
        ' index 0 and the last at 99. Adding, removing or moving a block shifts the later indexes
        ' without any renumbering, but the array must then have room for the new count.
        Dim i As Integer = -1

        ' One Try covers all the entries. If VocabData is Nothing, the first write throws. If it
        ' is shorter than 100, the write at the first missing index throws, and i then holds that
        ' index.
        Try
            ' After this step i is 0, so simile goes into the first slot.
            i += 1
            VocabData(i).Question = "compares with like or as"
            VocabData(i).Answer = "simile"

            i += 1
            VocabData(i).Question = "says A is B"
            VocabData(i).Answer = "metaphor"

            i += 1
            VocabData(i).Question = "repeated first sounds"
            VocabData(i).Answer = "alliteration"

            i += 1
            VocabData(i).Question = "sound word"
            VocabData(i).Answer = "onomatopoeia"

            i += 1
            VocabData(i).Question = "human traits"
            VocabData(i).Answer = "personification"

            i += 1
            VocabData(i).Question = "extreme exaggeration"
            VocabData(i).Answer = "hyperbole"

            i += 1
            VocabData(i).Question = "a non-literal saying"
            VocabData(i).Answer = "idiom"

            i += 1
            VocabData(i).Question = "an unexpected twist"
            VocabData(i).Answer = "irony"

            i += 1
            VocabData(i).Question = "early hints"
            VocabData(i).Answer = "foreshadowing"

            i += 1
            VocabData(i).Question = "a scene from the past"
            VocabData(i).Answer = "flashback"

            i += 1
            VocabData(i).Question = "the main character"
            VocabData(i).Answer = "protagonist"

            i += 1
            VocabData(i).Question = "the hero's opponent"
            VocabData(i).Answer = "antagonist"

            ' Story-structure terms follow, from plot at index 12 through falling action at index
            ' 20.
            i += 1
            VocabData(i).Question = "the events of a story"
            VocabData(i).Answer = "plot"

            i += 1
            VocabData(i).Question = "time and place"
            VocabData(i).Answer = "setting"

            i += 1
            VocabData(i).Question = "the main message"
            VocabData(i).Answer = "theme"

            i += 1
            VocabData(i).Question = "the struggle in a story"
            VocabData(i).Answer = "conflict"

            i += 1
            VocabData(i).Question = "the turning point"
            VocabData(i).Answer = "climax"

            i += 1
            VocabData(i).Question = "how the conflict ends"
            VocabData(i).Answer = "resolution"

            i += 1
            VocabData(i).Question = "the story's introduction"
            VocabData(i).Answer = "exposition"

            ' An answer may hold more than one word. This one contains a space, as do later
            ' answers such as point of view and author's purpose, so the answer text is stored
            ' exactly as written, spaces included.
            i += 1
            VocabData(i).Question = "the build-up"
            VocabData(i).Answer = "rising action"

            i += 1
            VocabData(i).Question = "the wind-down"
            VocabData(i).Answer = "falling action"

            i += 1
            VocabData(i).Question = "the storyteller"
            VocabData(i).Answer = "narrator"

            i += 1
            VocabData(i).Question = "the story's angle"
            VocabData(i).Answer = "point of view"

            ' The point-of-view pair comes next, with first person at index 23 and third person at
            ' index 24, counting from simile at 0.
            i += 1
            VocabData(i).Question = "told with I and me"
            VocabData(i).Answer = "first person"

            i += 1
            VocabData(i).Question = "uses he or she"
            VocabData(i).Answer = "third person"

            i += 1
            VocabData(i).Question = "all-knowing"
            VocabData(i).Answer = "omniscient"

            i += 1
            VocabData(i).Question = "the feeling a reader gets"
            VocabData(i).Answer = "mood"

            i += 1
            VocabData(i).Question = "the author's attitude"
            VocabData(i).Answer = "tone"

            i += 1
            VocabData(i).Question = "stands for an idea"
            VocabData(i).Answer = "symbol"

            i += 1
            VocabData(i).Question = "sensory words"
            VocabData(i).Answer = "imagery"

            ' Sound and poetry terms run from assonance at index 30 to refrain at index 49, just
            ' before the drama terms.
            i += 1
            VocabData(i).Question = "vowel echoes"
            VocabData(i).Answer = "assonance"

            i += 1
            VocabData(i).Question = "a half rhyme"
            VocabData(i).Answer = "consonance"

            i += 1
            VocabData(i).Question = "matching end sounds"
            VocabData(i).Answer = "rhyme"

            i += 1
            VocabData(i).Question = "the rhyme plan"
            VocabData(i).Answer = "rhyme scheme"

            i += 1
            VocabData(i).Question = "the beat of a poem"
            VocabData(i).Answer = "rhythm"

            i += 1
            VocabData(i).Question = "a beat pattern"
            VocabData(i).Answer = "meter"

            i += 1
            VocabData(i).Question = "a poem's paragraph"
            VocabData(i).Answer = "stanza"

            i += 1
            VocabData(i).Question = "two rhyming lines"
            VocabData(i).Answer = "couplet"

            i += 1
            VocabData(i).Question = "a four-line stanza"
            VocabData(i).Answer = "quatrain"

            i += 1
            VocabData(i).Question = "a fourteen-line poem"
            VocabData(i).Answer = "sonnet"

            i += 1
            VocabData(i).Question = "a 5-7-5 syllable poem"
            VocabData(i).Answer = "haiku"

            i += 1
            VocabData(i).Question = "a funny five-line poem"
            VocabData(i).Answer = "limerick"

            i += 1
            VocabData(i).Question = "rule-free poetry"
            VocabData(i).Answer = "free verse"

            i += 1
            VocabData(i).Question = "a song that tells a story"
            VocabData(i).Answer = "ballad"

            i += 1
            VocabData(i).Question = "a long poem about a hero"
            VocabData(i).Answer = "epic"

            i += 1
            VocabData(i).Question = "a praise poem"
            VocabData(i).Answer = "ode"

            i += 1
            VocabData(i).Question = "a poem of mourning"
            VocabData(i).Answer = "elegy"

            i += 1
            VocabData(i).Question = "a story poem"
            VocabData(i).Answer = "narrative poem"

            i += 1
            VocabData(i).Question = "a feeling poem"
            VocabData(i).Answer = "lyric poem"

            i += 1
            VocabData(i).Question = "a repeated line or verse"
            VocabData(i).Answer = "refrain"

            ' Dialogue takes index 50. It is the first of ten drama terms, which end with tragedy
            ' at index 59.
            i += 1
            VocabData(i).Question = "talk between characters"
            VocabData(i).Answer = "dialogue"

            i += 1
            VocabData(i).Question = "one long speech"
            VocabData(i).Answer = "monologue"

            i += 1
            VocabData(i).Question = "a speech to oneself"
            VocabData(i).Answer = "soliloquy"

            i += 1
            VocabData(i).Question = "a remark to the audience"
            VocabData(i).Answer = "aside"

            i += 1
            VocabData(i).Question = "acting notes"
            VocabData(i).Answer = "stage directions"

            i += 1
            VocabData(i).Question = "a major part of a play"
            VocabData(i).Answer = "act"

            i += 1
            VocabData(i).Question = "a part of an act"
            VocabData(i).Answer = "scene"

            i += 1
            VocabData(i).Question = "a story to be acted"
            VocabData(i).Answer = "drama"

            i += 1
            VocabData(i).Question = "a funny play"
            VocabData(i).Answer = "comedy"

            i += 1
            VocabData(i).Question = "a sad play"
            VocabData(i).Answer = "tragedy"

            ' Tale and genre terms follow, from fable at index 60 to prose at index 76.
            i += 1
            VocabData(i).Question = "a lesson tale"
            VocabData(i).Answer = "fable"

            i += 1
            VocabData(i).Question = "the lesson of a story"
            VocabData(i).Answer = "moral"

            i += 1
            VocabData(i).Question = "explains nature"
            VocabData(i).Answer = "myth"

            i += 1
            VocabData(i).Question = "a hero's story, partly true"
            VocabData(i).Answer = "legend"

            i += 1
            VocabData(i).Question = "a passed-down tale"
            VocabData(i).Answer = "folktale"

            i += 1
            VocabData(i).Question = "a story with magic"
            VocabData(i).Answer = "fairy tale"

            i += 1
            VocabData(i).Question = "a boastful story"
            VocabData(i).Answer = "tall tale"

            i += 1
            VocabData(i).Question = "made-up writing"
            VocabData(i).Answer = "fiction"

            i += 1
            VocabData(i).Question = "writing about real facts"
            VocabData(i).Answer = "nonfiction"

            i += 1
            VocabData(i).Question = "a life story by another"
            VocabData(i).Answer = "biography"

            i += 1
            VocabData(i).Question = "my life story"
            VocabData(i).Answer = "autobiography"

            i += 1
            VocabData(i).Question = "memories of a writer's life"
            VocabData(i).Answer = "memoir"

            i += 1
            VocabData(i).Question = "a short prose piece"
            VocabData(i).Answer = "essay"

            i += 1
            VocabData(i).Question = "a long work of fiction"
            VocabData(i).Answer = "novel"

            i += 1
            VocabData(i).Question = "brief fiction"
            VocabData(i).Answer = "short story"

            i += 1
            VocabData(i).Question = "a category of writing"
            VocabData(i).Answer = "genre"

            i += 1
            VocabData(i).Question = "everyday writing"
            VocabData(i).Answer = "prose"

            i += 1
            VocabData(i).Question = "portrayal"
            VocabData(i).Answer = "characterization"

            ' The clues for indexes 78 to 81 don't name a character themselves. Only the answers
            ' carry the word "character", so these four clues read as a set after characterization
            ' at 77.
            i += 1
            VocabData(i).Question = "changes"
            VocabData(i).Answer = "dynamic character"

            i += 1
            VocabData(i).Question = "stays the same"
            VocabData(i).Answer = "static character"

            i += 1
            VocabData(i).Question = "one-sided"
            VocabData(i).Answer = "flat character"

            i += 1
            VocabData(i).Question = "many-sided"
            VocabData(i).Answer = "round character"

            i += 1
            VocabData(i).Question = "a contrast character"
            VocabData(i).Answer = "foil"

            i += 1
            VocabData(i).Question = "a passing reference"
            VocabData(i).Answer = "allusion"

            i += 1
            VocabData(i).Question = "a likeness to explain"
            VocabData(i).Answer = "analogy"

            i += 1
            VocabData(i).Question = "opposites joined"
            VocabData(i).Answer = "oxymoron"

            i += 1
            VocabData(i).Question = "a play on words"
            VocabData(i).Answer = "pun"

            i += 1
            VocabData(i).Question = "a true contradiction"
            VocabData(i).Answer = "paradox"

            i += 1
            VocabData(i).Question = "saying less"
            VocabData(i).Answer = "understatement"

            ' Cliche is index 89. It is spelled without an accent mark, so this answer is plain
            ' ASCII text.
            i += 1
            VocabData(i).Question = "an overused phrase"
            VocabData(i).Answer = "cliche"

            i += 1
            VocabData(i).Question = "regional speech"
            VocabData(i).Answer = "dialect"

            i += 1
            VocabData(i).Question = "tense uncertainty"
            VocabData(i).Answer = "suspense"

            i += 1
            VocabData(i).Question = "mocking to criticize"
            VocabData(i).Answer = "satire"

            i += 1
            VocabData(i).Question = "a funny imitation"
            VocabData(i).Answer = "parody"

            i += 1
            VocabData(i).Question = "a symbolic story"
            VocabData(i).Answer = "allegory"

            i += 1
            VocabData(i).Question = "a brief true story"
            VocabData(i).Answer = "anecdote"

            i += 1
            VocabData(i).Question = "a crime puzzle"
            VocabData(i).Answer = "mystery"

            i += 1
            VocabData(i).Question = "repeating for effect"
            VocabData(i).Answer = "repetition"

            i += 1
            VocabData(i).Question = "the author's word choice"
            VocabData(i).Answer = "diction"

            ' This is the hundredth pair, at index 99. When no exception occurs, i ends at 99.
            i += 1
            VocabData(i).Question = "the writer's aim"
            VocabData(i).Answer = "author's purpose"

        Catch tmpException As Exception
            ' The error is reported under the module name with code 0 and is not rethrown.
            ' GetVocabData then returns normally, and the slots already written stay filled.
            HandleException(_strModuleName, tmpException, 0)
        End Try

    End Sub

End Module
