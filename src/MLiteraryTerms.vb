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

        Dim i As Integer = -1

        Try
            i += 1
            VocabData(i).Question = "a comparison of two unlike things using like or as"
            VocabData(i).Answer = "simile"

            i += 1
            VocabData(i).Question = "a comparison that says one thing is another"
            VocabData(i).Answer = "metaphor"

            i += 1
            VocabData(i).Question = "the repetition of the same first consonant sound in nearby words"
            VocabData(i).Answer = "alliteration"

            i += 1
            VocabData(i).Question = "a word that imitates the sound it names"
            VocabData(i).Answer = "onomatopoeia"

            i += 1
            VocabData(i).Question = "giving human qualities to an animal, object or idea"
            VocabData(i).Answer = "personification"

            i += 1
            VocabData(i).Question = "a deliberate, extreme exaggeration"
            VocabData(i).Answer = "hyperbole"

            i += 1
            VocabData(i).Question = "an expression whose meaning differs from its literal words"
            VocabData(i).Answer = "idiom"

            i += 1
            VocabData(i).Question = "a contrast between what is expected and what happens"
            VocabData(i).Answer = "irony"

            i += 1
            VocabData(i).Question = "hints or clues about what will happen later in a story"
            VocabData(i).Answer = "foreshadowing"

            i += 1
            VocabData(i).Question = "a scene that interrupts the story to show an earlier event"
            VocabData(i).Answer = "flashback"

            i += 1
            VocabData(i).Question = "the main character of a story"
            VocabData(i).Answer = "protagonist"

            i += 1
            VocabData(i).Question = "the character or force that opposes the main character"
            VocabData(i).Answer = "antagonist"

            i += 1
            VocabData(i).Question = "the sequence of events in a story"
            VocabData(i).Answer = "plot"

            i += 1
            VocabData(i).Question = "the time and place in which a story happens"
            VocabData(i).Answer = "setting"

            i += 1
            VocabData(i).Question = "the central message or insight about life in a work"
            VocabData(i).Answer = "theme"

            i += 1
            VocabData(i).Question = "the struggle between opposing forces in a story"
            VocabData(i).Answer = "conflict"

            i += 1
            VocabData(i).Question = "the turning point or moment of greatest tension in a plot"
            VocabData(i).Answer = "climax"

            i += 1
            VocabData(i).Question = "the part of a plot where the conflict is settled"
            VocabData(i).Answer = "resolution"

            i += 1
            VocabData(i).Question = "the opening of a story that introduces characters and setting"
            VocabData(i).Answer = "exposition"

            i += 1
            VocabData(i).Question = "the events that build tension toward the climax"
            VocabData(i).Answer = "rising action"

            i += 1
            VocabData(i).Question = "the events after the climax that lead to the ending"
            VocabData(i).Answer = "falling action"

            i += 1
            VocabData(i).Question = "the voice that tells the story"
            VocabData(i).Answer = "narrator"

            i += 1
            VocabData(i).Question = "the perspective from which a story is told"
            VocabData(i).Answer = "point of view"

            i += 1
            VocabData(i).Question = "a point of view in which the narrator uses I"
            VocabData(i).Answer = "first person"

            i += 1
            VocabData(i).Question = "a point of view in which the narrator uses he, she or they"
            VocabData(i).Answer = "third person"

            i += 1
            VocabData(i).Question = "a narrator who knows the thoughts of every character"
            VocabData(i).Answer = "omniscient"

            i += 1
            VocabData(i).Question = "the feeling a work creates in the reader"
            VocabData(i).Answer = "mood"

            i += 1
            VocabData(i).Question = "the author's attitude toward the subject or audience"
            VocabData(i).Answer = "tone"

            i += 1
            VocabData(i).Question = "a person, place or thing that stands for something beyond itself"
            VocabData(i).Answer = "symbol"

            i += 1
            VocabData(i).Question = "language that appeals to the five senses"
            VocabData(i).Answer = "imagery"

            i += 1
            VocabData(i).Question = "the repetition of vowel sounds in nearby words"
            VocabData(i).Answer = "assonance"

            i += 1
            VocabData(i).Question = "the repetition of consonant sounds within or at the ends of words"
            VocabData(i).Answer = "consonance"

            i += 1
            VocabData(i).Question = "the repetition of the same ending sounds in words"
            VocabData(i).Answer = "rhyme"

            i += 1
            VocabData(i).Question = "the pattern of end rhymes in a poem"
            VocabData(i).Answer = "rhyme scheme"

            i += 1
            VocabData(i).Question = "the pattern of stressed and unstressed syllables in a line"
            VocabData(i).Answer = "rhythm"

            i += 1
            VocabData(i).Question = "a regular, repeated pattern of rhythm in poetry"
            VocabData(i).Answer = "meter"

            i += 1
            VocabData(i).Question = "a group of lines forming a unit in a poem"
            VocabData(i).Answer = "stanza"

            i += 1
            VocabData(i).Question = "two lines of poetry that usually rhyme"
            VocabData(i).Answer = "couplet"

            i += 1
            VocabData(i).Question = "a stanza of four lines"
            VocabData(i).Answer = "quatrain"

            i += 1
            VocabData(i).Question = "a fourteen-line poem with a set rhyme scheme"
            VocabData(i).Answer = "sonnet"

            i += 1
            VocabData(i).Question = "a three-line Japanese poem of five, seven and five syllables"
            VocabData(i).Answer = "haiku"

            i += 1
            VocabData(i).Question = "a funny five-line poem with an AABBA rhyme scheme"
            VocabData(i).Answer = "limerick"

            i += 1
            VocabData(i).Question = "poetry without a regular rhyme or meter"
            VocabData(i).Answer = "free verse"

            i += 1
            VocabData(i).Question = "a poem or song that tells a story"
            VocabData(i).Answer = "ballad"

            i += 1
            VocabData(i).Question = "a long narrative poem about a hero's great deeds"
            VocabData(i).Answer = "epic"

            i += 1
            VocabData(i).Question = "a formal poem that praises a person or thing"
            VocabData(i).Answer = "ode"

            i += 1
            VocabData(i).Question = "a poem of mourning for someone who has died"
            VocabData(i).Answer = "elegy"

            i += 1
            VocabData(i).Question = "a poem that tells a story"
            VocabData(i).Answer = "narrative poem"

            i += 1
            VocabData(i).Question = "a short poem expressing personal feelings"
            VocabData(i).Answer = "lyric poem"

            i += 1
            VocabData(i).Question = "a line or phrase repeated at intervals in a poem or song"
            VocabData(i).Answer = "refrain"

            i += 1
            VocabData(i).Question = "the words that characters speak to each other"
            VocabData(i).Answer = "dialogue"

            i += 1
            VocabData(i).Question = "a long speech by one character to others"
            VocabData(i).Answer = "monologue"

            i += 1
            VocabData(i).Question = "a speech in which a character alone on stage speaks thoughts aloud"
            VocabData(i).Answer = "soliloquy"

            i += 1
            VocabData(i).Question = "a remark a character makes to the audience that others on stage do not hear"
            VocabData(i).Answer = "aside"

            i += 1
            VocabData(i).Question = "instructions in a play about movement, sound or setting"
            VocabData(i).Answer = "stage directions"

            i += 1
            VocabData(i).Question = "a major division of a play"
            VocabData(i).Answer = "act"

            i += 1
            VocabData(i).Question = "a smaller division of an act in a play"
            VocabData(i).Answer = "scene"

            i += 1
            VocabData(i).Question = "a story written to be performed by actors"
            VocabData(i).Answer = "drama"

            i += 1
            VocabData(i).Question = "a work that is light and humorous and ends happily"
            VocabData(i).Answer = "comedy"

            i += 1
            VocabData(i).Question = "a work in which the main character meets downfall or disaster"
            VocabData(i).Answer = "tragedy"

            i += 1
            VocabData(i).Question = "a short story with animal characters that teaches a lesson"
            VocabData(i).Answer = "fable"

            i += 1
            VocabData(i).Question = "the lesson taught by a story"
            VocabData(i).Answer = "moral"

            i += 1
            VocabData(i).Question = "a traditional story that explains nature or the beliefs of a people"
            VocabData(i).Answer = "myth"

            i += 1
            VocabData(i).Question = "a traditional story about a hero, often based partly on history"
            VocabData(i).Answer = "legend"

            i += 1
            VocabData(i).Question = "a story passed down by word of mouth among ordinary people"
            VocabData(i).Answer = "folktale"

            i += 1
            VocabData(i).Question = "a story with magical beings and events, often for children"
            VocabData(i).Answer = "fairy tale"

            i += 1
            VocabData(i).Question = "a humorous story with wildly exaggerated events and heroes"
            VocabData(i).Answer = "tall tale"

            i += 1
            VocabData(i).Question = "writing about imaginary people and events"
            VocabData(i).Answer = "fiction"

            i += 1
            VocabData(i).Question = "writing about real people and events"
            VocabData(i).Answer = "nonfiction"

            i += 1
            VocabData(i).Question = "the story of a person's life written by someone else"
            VocabData(i).Answer = "biography"

            i += 1
            VocabData(i).Question = "the story of a person's life written by that person"
            VocabData(i).Answer = "autobiography"

            i += 1
            VocabData(i).Question = "an account of events from the writer's own experience"
            VocabData(i).Answer = "memoir"

            i += 1
            VocabData(i).Question = "a short piece of nonfiction on one subject"
            VocabData(i).Answer = "essay"

            i += 1
            VocabData(i).Question = "a long work of fiction"
            VocabData(i).Answer = "novel"

            i += 1
            VocabData(i).Question = "a brief work of fiction that can be read at one sitting"
            VocabData(i).Answer = "short story"

            i += 1
            VocabData(i).Question = "a category or type of literature"
            VocabData(i).Answer = "genre"

            i += 1
            VocabData(i).Question = "ordinary written language, not arranged in lines of verse"
            VocabData(i).Answer = "prose"

            i += 1
            VocabData(i).Question = "the ways an author reveals what a character is like"
            VocabData(i).Answer = "characterization"

            i += 1
            VocabData(i).Question = "a character who changes during a story"
            VocabData(i).Answer = "dynamic character"

            i += 1
            VocabData(i).Question = "a character who stays the same throughout a story"
            VocabData(i).Answer = "static character"

            i += 1
            VocabData(i).Question = "a character with only one or two traits"
            VocabData(i).Answer = "flat character"

            i += 1
            VocabData(i).Question = "a fully developed character with many traits"
            VocabData(i).Answer = "round character"

            i += 1
            VocabData(i).Question = "a character whose contrast highlights another character's qualities"
            VocabData(i).Answer = "foil"

            i += 1
            VocabData(i).Question = "a reference to a well-known person, place, event or work"
            VocabData(i).Answer = "allusion"

            i += 1
            VocabData(i).Question = "a comparison that explains something by showing its likeness to something else"
            VocabData(i).Answer = "analogy"

            i += 1
            VocabData(i).Question = "a phrase that joins two opposite words, such as jumbo shrimp"
            VocabData(i).Answer = "oxymoron"

            i += 1
            VocabData(i).Question = "a play on words with more than one meaning or similar sounds"
            VocabData(i).Answer = "pun"

            i += 1
            VocabData(i).Question = "a statement that seems to contradict itself but may be true"
            VocabData(i).Answer = "paradox"

            i += 1
            VocabData(i).Question = "saying less than is meant, for effect"
            VocabData(i).Answer = "understatement"

            i += 1
            VocabData(i).Question = "an expression used so often that it has lost its freshness"
            VocabData(i).Answer = "cliche"

            i += 1
            VocabData(i).Question = "the form of a language spoken in a particular place or group"
            VocabData(i).Answer = "dialect"

            i += 1
            VocabData(i).Question = "a feeling of uncertainty about what will happen next"
            VocabData(i).Answer = "suspense"

            i += 1
            VocabData(i).Question = "writing that mocks people or institutions to expose faults"
            VocabData(i).Answer = "satire"

            i += 1
            VocabData(i).Question = "an imitation of a work meant to make fun of it"
            VocabData(i).Answer = "parody"

            i += 1
            VocabData(i).Question = "a story in which characters and events stand for ideas"
            VocabData(i).Answer = "allegory"

            i += 1
            VocabData(i).Question = "a brief story about an interesting or funny event"
            VocabData(i).Answer = "anecdote"

            i += 1
            VocabData(i).Question = "a story about a crime or puzzle to be solved"
            VocabData(i).Answer = "mystery"

            i += 1
            VocabData(i).Question = "using the same word or phrase more than once for effect"
            VocabData(i).Answer = "repetition"

            i += 1
            VocabData(i).Question = "the author's choice of words"
            VocabData(i).Answer = "diction"

            i += 1
            VocabData(i).Question = "the reason an author writes: to inform, persuade or entertain"
            VocabData(i).Answer = "author's purpose"

        Catch tmpException As Exception
            HandleException(_strModuleName, tmpException, 0)
        End Try

    End Sub

End Module
