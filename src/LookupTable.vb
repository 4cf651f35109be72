''' <summary>
''' Turns short code strings into display text taken from the Messages members, with one shared
''' function per kind of code and no state kept between calls, so the functions can be called in any
''' order. The stage, architecture and build-type lookups return a plain String. The numbered
''' release lookups build a new ReleaseInfo holding a Label and an IsCurrent flag. Each lookup that
''' holds a Select Case tries its cases from top to bottom and takes the first match, so if two keys
''' ever hold the same text the earlier case wins. Input that matches nothing falls through to a
''' DEFAULT message.
''' </summary>
Public NotInheritable Class LookupTable

#Region "Release Stage"

    ''' <summary>
    ''' Maps a single-character stage code to its Messages text. The recognised codes are the
    ''' sixteen characters "0" to "9" and "A" to "F", each with its own Sum_ReleaseStage member. Any
    ''' other string, including longer ones such as "10" or lowercase ones, reaches the default
    ''' branch. The default keeps the raw input in the result, so an unknown code can still be seen
    ''' in the text.
    ''' </summary>
    Public Shared Function GetReleaseStage(ByVal Value As String) As String
        ' The comparison follows the project's Option Compare setting. Under the default binary
        ' comparison, "a" does not match "A" and falls through to the default text, so callers
        ' that may pass lowercase codes must normalise them first.
        Select Case Value
            Case "0" : Return Messages.Sum_ReleaseStage_0
            Case "1" : Return Messages.Sum_ReleaseStage_1
            Case "2" : Return Messages.Sum_ReleaseStage_2
            Case "3" : Return Messages.Sum_ReleaseStage_3
            Case "4" : Return Messages.Sum_ReleaseStage_4
            Case "5" : Return Messages.Sum_ReleaseStage_5
            Case "6" : Return Messages.Sum_ReleaseStage_6
            Case "7" : Return Messages.Sum_ReleaseStage_7
            Case "8" : Return Messages.Sum_ReleaseStage_8
            Case "9" : Return Messages.Sum_ReleaseStage_9
            Case "A" : Return Messages.Sum_ReleaseStage_A
            Case "B" : Return Messages.Sum_ReleaseStage_B
            Case "C" : Return Messages.Sum_ReleaseStage_C
            Case "D" : Return Messages.Sum_ReleaseStage_D
            Case "E" : Return Messages.Sum_ReleaseStage_E
            Case "F" : Return Messages.Sum_ReleaseStage_F
            ' String.Format inserts the unmatched input at {0}. For example, "G" gives
            ' Sum_ReleaseStage_DEFAULT with "G" in that slot. A Nothing input formats as an empty
            ' string there. If the format text holds a placeholder above {0}, String.Format throws
            ' a FormatException, because only one argument is supplied.
            Case Else : Return String.Format(Messages.Sum_ReleaseStage_DEFAULT, Value)
        End Select
    End Function
#End Region

#Region "Architecture"

    ''' <summary>
    ''' Maps a two-state architecture code. Only "0" and "1" get their own text, and every other
    ''' string, including Nothing or padded forms such as " 1", returns the single fixed default.
    ''' </summary>
    Public Shared Function GetArchitecture(ByVal Value As String) As String
        Select Case Value
            Case "0" : Return Messages.Sum_Architecture_0
            Case "1" : Return Messages.Sum_Architecture_1

            ' Unlike the stage lookup, this default does not include the input, so two different
            ' unknown codes give identical text. A caller that needs to tell them apart must keep
            ' the original value itself.
            Case Else : Return Messages.Sum_Architecture_DEFAULT
        End Select
    End Function

#End Region

#Region "Build Type"

    ''' <summary>
    ''' This is a two-state flag with the same shape as GetArchitecture. Only "0" and "1" are
    ''' recognised, and every other value gets one fixed text.
    ''' </summary>
    Public Shared Function GetBuildType(ByVal Value As String) As String
        ' Matching works as it does in GetArchitecture: the same Option Compare rules apply, and
        ' "1" and "01" are different strings, so only the exact one-character forms are
        ' recognised.
        Select Case Value
            Case "0" : Return Messages.Sum_BuildType_0
            Case "1" : Return Messages.Sum_BuildType_1

            Case Else : Return Messages.Sum_BuildType_DEFAULT
        End Select
    End Function

#End Region

#Region "Release Three"

    ''' <summary>
    ''' Looks up a code from the Key_Three set and returns a new ReleaseInfo. There are thirty-four
    ''' keys, Key_Three_00 to Key_Three_33. Only the first six of them, 00 to 05, mark the result as
    ''' current, and every other match and every miss leaves IsCurrent False.
    ''' </summary>
    Public Shared Function Sum_ReleaseThree(ByVal Value As String) As ReleaseInfo
        ' A new ReleaseInfo is built on every call, so a caller that changes the returned object
        ' does not affect later lookups.
        Dim Message As New ReleaseInfo
        ' IsCurrent is cleared before the Select Case so that only the branches which set it to
        ' True produce a current result. The later branches and the default then need no line of
        ' their own, and adding a case without an IsCurrent line gives a non-current result.
        Message.IsCurrent = False
        Select Case Value
            ' The keys are members of Messages rather than literals, so the recognised input
            ' strings are whatever those members hold when the call runs. The cases are checked in
            ' the order written, so the first key equal to Value decides both the label and the
            ' flag.
            Case Messages.Key_Three_00
                Message.Label = Messages.Sum_Three_00
                Message.IsCurrent = True

            Case Messages.Key_Three_01
                Message.Label = Messages.Sum_Three_01
                Message.IsCurrent = True

            Case Messages.Key_Three_02
                Message.Label = Messages.Sum_Three_02
                Message.IsCurrent = True

            Case Messages.Key_Three_03
                Message.Label = Messages.Sum_Three_03
                Message.IsCurrent = True

            Case Messages.Key_Three_04
                Message.Label = Messages.Sum_Three_04
                Message.IsCurrent = True

            Case Messages.Key_Three_05
                Message.Label = Messages.Sum_Three_05
                Message.IsCurrent = True

            ' From Key_Three_06 onward no branch sets IsCurrent, so these codes get their own
            ' label but keep the False set before the Select Case.
            Case Messages.Key_Three_06
                Message.Label = Messages.Sum_Three_06

            Case Messages.Key_Three_07
                Message.Label = Messages.Sum_Three_07

            Case Messages.Key_Three_08
                Message.Label = Messages.Sum_Three_08

            Case Messages.Key_Three_09
                Message.Label = Messages.Sum_Three_09

            Case Messages.Key_Three_10
                Message.Label = Messages.Sum_Three_10

            Case Messages.Key_Three_11
                Message.Label = Messages.Sum_Three_11

            Case Messages.Key_Three_12
                Message.Label = Messages.Sum_Three_12

            Case Messages.Key_Three_13
                Message.Label = Messages.Sum_Three_13

            Case Messages.Key_Three_14
                Message.Label = Messages.Sum_Three_14

            Case Messages.Key_Three_15
                Message.Label = Messages.Sum_Three_15

            Case Messages.Key_Three_16
                Message.Label = Messages.Sum_Three_16

            Case Messages.Key_Three_17
                Message.Label = Messages.Sum_Three_17

            Case Messages.Key_Three_18
                Message.Label = Messages.Sum_Three_18

            Case Messages.Key_Three_19
                Message.Label = Messages.Sum_Three_19

            Case Messages.Key_Three_20
                Message.Label = Messages.Sum_Three_20

            Case Messages.Key_Three_21
                Message.Label = Messages.Sum_Three_21

            Case Messages.Key_Three_22
                Message.Label = Messages.Sum_Three_22

            Case Messages.Key_Three_23
                Message.Label = Messages.Sum_Three_23

            Case Messages.Key_Three_24
                Message.Label = Messages.Sum_Three_24

            Case Messages.Key_Three_25
                Message.Label = Messages.Sum_Three_25

            Case Messages.Key_Three_26
                Message.Label = Messages.Sum_Three_26

            Case Messages.Key_Three_27
                Message.Label = Messages.Sum_Three_27

            Case Messages.Key_Three_28
                Message.Label = Messages.Sum_Three_28

            Case Messages.Key_Three_29
                Message.Label = Messages.Sum_Three_29

            Case Messages.Key_Three_30
                Message.Label = Messages.Sum_Three_30

            Case Messages.Key_Three_31
                Message.Label = Messages.Sum_Three_31

            Case Messages.Key_Three_32
                Message.Label = Messages.Sum_Three_32

            Case Messages.Key_Three_33
                Message.Label = Messages.Sum_Three_33

            ' Any value not equal to one of the thirty-four keys lands here with IsCurrent still
            ' False. For example, an input "99" with no matching key gives a Label of
            ' Sum_Three_DEFAULT with "99" placed at {0}.
            Case Else
                Message.Label = String.Format(Messages.Sum_Three_DEFAULT, Value)
        End Select
        ' The object returned is the one created at the top. Label is assigned on every path
        ' through the Select Case, so a caller can read both Label and IsCurrent without a null
        ' check for either field.
        Return Message
    End Function

#End Region

#Region "Release Four"

    ''' <summary>
    ''' Works the same way as Sum_ReleaseThree, but over the Key_Four set. There are thirty-seven
    ''' keys, Key_Four_00 to Key_Four_36, and only 00 to 03 are flagged as current.
    ''' </summary>
    Public Shared Function GetRelease2013(ByVal Value As String) As ReleaseInfo
        Dim Message As New ReleaseInfo
        Message.IsCurrent = False
        Select Case Value
            ' Cases are matched in the order written against the current value of each Key_Four
            ' member, so the first equal key decides the result.
            Case Messages.Key_Four_00
                Message.Label = Messages.Sum_Four_00
                Message.IsCurrent = True

            Case Messages.Key_Four_01
                Message.Label = Messages.Sum_Four_01
                Message.IsCurrent = True

            Case Messages.Key_Four_02
                Message.Label = Messages.Sum_Four_02
                Message.IsCurrent = True

            Case Messages.Key_Four_03
                Message.Label = Messages.Sum_Four_03
                Message.IsCurrent = True

            Case Messages.Key_Four_04
                ' From Key_Four_04 on, IsCurrent keeps the False set before the Select Case, and
                ' only the label differs between branches.
                Message.Label = Messages.Sum_Four_04

            Case Messages.Key_Four_05
                Message.Label = Messages.Sum_Four_05

            Case Messages.Key_Four_06
                Message.Label = Messages.Sum_Four_06

            Case Messages.Key_Four_07
                Message.Label = Messages.Sum_Four_07

            Case Messages.Key_Four_08
                Message.Label = Messages.Sum_Four_08

            Case Messages.Key_Four_09
                Message.Label = Messages.Sum_Four_09

            Case Messages.Key_Four_10
                Message.Label = Messages.Sum_Four_10

            Case Messages.Key_Four_11
                Message.Label = Messages.Sum_Four_11

            Case Messages.Key_Four_12
                Message.Label = Messages.Sum_Four_12

            Case Messages.Key_Four_13
                Message.Label = Messages.Sum_Four_13

            Case Messages.Key_Four_14
                Message.Label = Messages.Sum_Four_14

            Case Messages.Key_Four_15
                Message.Label = Messages.Sum_Four_15

            Case Messages.Key_Four_16
                Message.Label = Messages.Sum_Four_16

            Case Messages.Key_Four_17
                Message.Label = Messages.Sum_Four_17

            Case Messages.Key_Four_18
                Message.Label = Messages.Sum_Four_18

            Case Messages.Key_Four_19
                Message.Label = Messages.Sum_Four_19

            Case Messages.Key_Four_20
                Message.Label = Messages.Sum_Four_20

            Case Messages.Key_Four_21
                Message.Label = Messages.Sum_Four_21

            Case Messages.Key_Four_22
                Message.Label = Messages.Sum_Four_22

            Case Messages.Key_Four_23
                Message.Label = Messages.Sum_Four_23

            Case Messages.Key_Four_24
                Message.Label = Messages.Sum_Four_24

            Case Messages.Key_Four_25
                Message.Label = Messages.Sum_Four_25

            Case Messages.Key_Four_26
                Message.Label = Messages.Sum_Four_26

            Case Messages.Key_Four_27
                Message.Label = Messages.Sum_Four_27

            Case Messages.Key_Four_28
                Message.Label = Messages.Sum_Four_28

            Case Messages.Key_Four_29
                Message.Label = Messages.Sum_Four_29

            Case Messages.Key_Four_30
                Message.Label = Messages.Sum_Four_30

            Case Messages.Key_Four_31
                Message.Label = Messages.Sum_Four_31

            Case Messages.Key_Four_32
                Message.Label = Messages.Sum_Four_32

            Case Messages.Key_Four_33
                Message.Label = Messages.Sum_Four_33

            Case Messages.Key_Four_34
                Message.Label = Messages.Sum_Four_34

            Case Messages.Key_Four_35
                Message.Label = Messages.Sum_Four_35

            Case Messages.Key_Four_36
                Message.Label = Messages.Sum_Four_36

            ' Unmatched input gets the Sum_Four_DEFAULT format with the raw value at {0} and a
            ' non-current result.
            Case Else
                Message.Label = String.Format(Messages.Sum_Four_DEFAULT, Value)
        End Select
        Return Message
    End Function

#End Region

#Region "Release Five"

    ''' <summary>
    ''' Works like the other release lookups over the Key_Five set of forty-six keys, Key_Five_00 to
    ''' Key_Five_45. The current codes are not one leading block here: 00 to 02 are current, and so
    ''' is the isolated key 30.
    ''' </summary>
    Public Shared Function Sum_ReleaseFive(ByVal Value As String) As ReleaseInfo
        Dim Message As New ReleaseInfo
        Message.IsCurrent = False
        Select Case Value
            ' The first three keys, 00 to 02, set IsCurrent to True. Key_Five_03 through
            ' Key_Five_29 leave it False.
            Case Messages.Key_Five_00
                Message.Label = Messages.Sum_Five_00
                Message.IsCurrent = True

            Case Messages.Key_Five_01
                Message.Label = Messages.Sum_Five_01
                Message.IsCurrent = True

            Case Messages.Key_Five_02
                Message.Label = Messages.Sum_Five_02
                Message.IsCurrent = True

            Case Messages.Key_Five_03
                Message.Label = Messages.Sum_Five_03

            Case Messages.Key_Five_04
                Message.Label = Messages.Sum_Five_04

            Case Messages.Key_Five_05
                Message.Label = Messages.Sum_Five_05

            Case Messages.Key_Five_06
                Message.Label = Messages.Sum_Five_06

            Case Messages.Key_Five_07
                Message.Label = Messages.Sum_Five_07

            Case Messages.Key_Five_08
                Message.Label = Messages.Sum_Five_08

            Case Messages.Key_Five_09
                Message.Label = Messages.Sum_Five_09

            Case Messages.Key_Five_10
                Message.Label = Messages.Sum_Five_10

            Case Messages.Key_Five_11
                Message.Label = Messages.Sum_Five_11

            Case Messages.Key_Five_12
                Message.Label = Messages.Sum_Five_12

            Case Messages.Key_Five_13
                Message.Label = Messages.Sum_Five_13

            Case Messages.Key_Five_14
                Message.Label = Messages.Sum_Five_14

            Case Messages.Key_Five_15
                Message.Label = Messages.Sum_Five_15

            Case Messages.Key_Five_16
                Message.Label = Messages.Sum_Five_16

            Case Messages.Key_Five_17
                Message.Label = Messages.Sum_Five_17

            Case Messages.Key_Five_18
                Message.Label = Messages.Sum_Five_18

            Case Messages.Key_Five_19
                Message.Label = Messages.Sum_Five_19

            Case Messages.Key_Five_20
                Message.Label = Messages.Sum_Five_20

            Case Messages.Key_Five_21
                Message.Label = Messages.Sum_Five_21

            Case Messages.Key_Five_22
                Message.Label = Messages.Sum_Five_22

            Case Messages.Key_Five_23
                Message.Label = Messages.Sum_Five_23

            Case Messages.Key_Five_24
                Message.Label = Messages.Sum_Five_24

            Case Messages.Key_Five_25
                Message.Label = Messages.Sum_Five_25

            Case Messages.Key_Five_26
                Message.Label = Messages.Sum_Five_26

            Case Messages.Key_Five_27
                Message.Label = Messages.Sum_Five_27

            Case Messages.Key_Five_28
                Message.Label = Messages.Sum_Five_28

            Case Messages.Key_Five_29
                Message.Label = Messages.Sum_Five_29

            ' Key_Five_30 is the only key after the first three that sets IsCurrent, so any code
            ' that reorders or groups cases by the flag must keep this branch current.
            Case Messages.Key_Five_30
                Message.Label = Messages.Sum_Five_30
                Message.IsCurrent = True

            ' Keys 31 to 45 return their own labels with IsCurrent left False.
            Case Messages.Key_Five_31
                Message.Label = Messages.Sum_Five_31

            Case Messages.Key_Five_32
                Message.Label = Messages.Sum_Five_32

            Case Messages.Key_Five_33
                Message.Label = Messages.Sum_Five_33

            Case Messages.Key_Five_34
                Message.Label = Messages.Sum_Five_34

            Case Messages.Key_Five_35
                Message.Label = Messages.Sum_Five_35

            Case Messages.Key_Five_36
                Message.Label = Messages.Sum_Five_36

            Case Messages.Key_Five_37
                Message.Label = Messages.Sum_Five_37

            Case Messages.Key_Five_38
                Message.Label = Messages.Sum_Five_38

            Case Messages.Key_Five_39
                Message.Label = Messages.Sum_Five_39

            Case Messages.Key_Five_40
                Message.Label = Messages.Sum_Five_40

            Case Messages.Key_Five_41
                Message.Label = Messages.Sum_Five_41

            Case Messages.Key_Five_42
                Message.Label = Messages.Sum_Five_42

            Case Messages.Key_Five_43
                Message.Label = Messages.Sum_Five_43

            Case Messages.Key_Five_44
                Message.Label = Messages.Sum_Five_44

            Case Messages.Key_Five_45
                Message.Label = Messages.Sum_Five_45

            ' Unmatched input gets Sum_Five_DEFAULT formatted with the raw value and stays
            ' non-current.
            Case Else
                Message.Label = String.Format(Messages.Sum_Five_DEFAULT, Value)
        End Select
        Return Message
    End Function

#End Region

#Region "Release Six"

    ''' <summary>
    ''' Works like the other release lookups over the Key_Six set of forty-four keys, Key_Six_00 to
    ''' Key_Six_43. Three separate groups are current: keys 00 to 03, keys 16 to 21, and key 38 on
    ''' its own. Every other match, and the default, returns IsCurrent False.
    ''' </summary>
    Public Shared Function GetRelease2007(ByVal Value As String) As ReleaseInfo
        Dim Message As New ReleaseInfo
        Message.IsCurrent = False
        Select Case Value
            ' Keys 00 to 03 form the first current group, and keys 04 to 15 after them are not
            ' current.
            Case Messages.Key_Six_00
                Message.Label = Messages.Sum_Six_00
                Message.IsCurrent = True

            Case Messages.Key_Six_01
                Message.Label = Messages.Sum_Six_01
                Message.IsCurrent = True

            Case Messages.Key_Six_02
                Message.Label = Messages.Sum_Six_02
                Message.IsCurrent = True

            Case Messages.Key_Six_03
                Message.Label = Messages.Sum_Six_03
                Message.IsCurrent = True

            Case Messages.Key_Six_04
                Message.Label = Messages.Sum_Six_04

            Case Messages.Key_Six_05
                Message.Label = Messages.Sum_Six_05

            Case Messages.Key_Six_06
                Message.Label = Messages.Sum_Six_06

            Case Messages.Key_Six_07
                Message.Label = Messages.Sum_Six_07

            Case Messages.Key_Six_08
                Message.Label = Messages.Sum_Six_08

            Case Messages.Key_Six_09
                Message.Label = Messages.Sum_Six_09

            Case Messages.Key_Six_10
                Message.Label = Messages.Sum_Six_10

            Case Messages.Key_Six_11
                Message.Label = Messages.Sum_Six_11

            Case Messages.Key_Six_12
                Message.Label = Messages.Sum_Six_12

            Case Messages.Key_Six_13
                Message.Label = Messages.Sum_Six_13

            Case Messages.Key_Six_14
                Message.Label = Messages.Sum_Six_14

            Case Messages.Key_Six_15
                Message.Label = Messages.Sum_Six_15

            ' Keys 16 through 21 form a second run of current codes in the middle of the table.
            ' Keys 22 to 37 after it return to non-current.
            Case Messages.Key_Six_16
                Message.Label = Messages.Sum_Six_16
                Message.IsCurrent = True

            Case Messages.Key_Six_17
                Message.Label = Messages.Sum_Six_17
                Message.IsCurrent = True

            Case Messages.Key_Six_18
                Message.Label = Messages.Sum_Six_18
                Message.IsCurrent = True

            Case Messages.Key_Six_19
                Message.Label = Messages.Sum_Six_19
                Message.IsCurrent = True

            Case Messages.Key_Six_20
                Message.Label = Messages.Sum_Six_20
                Message.IsCurrent = True

            Case Messages.Key_Six_21
                Message.Label = Messages.Sum_Six_21
                Message.IsCurrent = True

            Case Messages.Key_Six_22
                Message.Label = Messages.Sum_Six_22

            Case Messages.Key_Six_23
                Message.Label = Messages.Sum_Six_23

            Case Messages.Key_Six_24
                Message.Label = Messages.Sum_Six_24

            Case Messages.Key_Six_25
                Message.Label = Messages.Sum_Six_25

            Case Messages.Key_Six_26
                Message.Label = Messages.Sum_Six_26

            Case Messages.Key_Six_27
                Message.Label = Messages.Sum_Six_27

            Case Messages.Key_Six_28
                Message.Label = Messages.Sum_Six_28

            Case Messages.Key_Six_29
                Message.Label = Messages.Sum_Six_29

            Case Messages.Key_Six_30
                Message.Label = Messages.Sum_Six_30

            Case Messages.Key_Six_31
                Message.Label = Messages.Sum_Six_31

            Case Messages.Key_Six_32
                Message.Label = Messages.Sum_Six_32

            Case Messages.Key_Six_33
                Message.Label = Messages.Sum_Six_33

            Case Messages.Key_Six_34
                Message.Label = Messages.Sum_Six_34

            Case Messages.Key_Six_35
                Message.Label = Messages.Sum_Six_35

            Case Messages.Key_Six_36
                Message.Label = Messages.Sum_Six_36

            Case Messages.Key_Six_37
                Message.Label = Messages.Sum_Six_37

            ' Key_Six_38 is current on its own between non-current neighbours, so tests for this
            ' lookup should check it separately from the two runs.
            Case Messages.Key_Six_38
                Message.Label = Messages.Sum_Six_38
                Message.IsCurrent = True

            Case Messages.Key_Six_39
                Message.Label = Messages.Sum_Six_39

            Case Messages.Key_Six_40
                Message.Label = Messages.Sum_Six_40

            Case Messages.Key_Six_41
                Message.Label = Messages.Sum_Six_41

            Case Messages.Key_Six_42
                Message.Label = Messages.Sum_Six_42

            Case Messages.Key_Six_43
                Message.Label = Messages.Sum_Six_43

            ' The default writes the unmatched value into Sum_Six_DEFAULT at {0} and leaves
            ' IsCurrent False.
            Case Else
                Message.Label = String.Format(Messages.Sum_Six_DEFAULT, Value)
        End Select
        Return Message
    End Function

#End Region

#Region "Release Seven"

    ''' <summary>
    ''' Works like the other release lookups over the Key_Seven set of twenty-six keys, Key_Seven_00
    ''' to Key_Seven_25. The current codes are 00 to 03, plus the single keys 13 and 20.
    ''' </summary>
    Public Shared Function GetRelease2010(ByVal Value As String) As ReleaseInfo
        Dim Message As New ReleaseInfo
        Message.IsCurrent = False
        Select Case Value
            ' Keys 00 to 03 are the leading current group, and keys 04 to 12 that follow are not
            ' current.
            Case Messages.Key_Seven_00
                Message.Label = Messages.Sum_Seven_00
                Message.IsCurrent = True

            Case Messages.Key_Seven_01
                Message.Label = Messages.Sum_Seven_01
                Message.IsCurrent = True

            Case Messages.Key_Seven_02
                Message.Label = Messages.Sum_Seven_02
                Message.IsCurrent = True

            Case Messages.Key_Seven_03
                Message.Label = Messages.Sum_Seven_03
                Message.IsCurrent = True

            Case Messages.Key_Seven_04
                Message.Label = Messages.Sum_Seven_04

            Case Messages.Key_Seven_05
                Message.Label = Messages.Sum_Seven_05

            Case Messages.Key_Seven_06
                Message.Label = Messages.Sum_Seven_06

            Case Messages.Key_Seven_07
                Message.Label = Messages.Sum_Seven_07

            Case Messages.Key_Seven_08
                Message.Label = Messages.Sum_Seven_08

            Case Messages.Key_Seven_09
                Message.Label = Messages.Sum_Seven_09

            Case Messages.Key_Seven_10
                Message.Label = Messages.Sum_Seven_10

            Case Messages.Key_Seven_11
                Message.Label = Messages.Sum_Seven_11

            Case Messages.Key_Seven_12
                Message.Label = Messages.Sum_Seven_12

            ' Key_Seven_13 is current although its neighbours on either side are not.
            Case Messages.Key_Seven_13
                Message.Label = Messages.Sum_Seven_13
                Message.IsCurrent = True

            Case Messages.Key_Seven_14
                Message.Label = Messages.Sum_Seven_14

            Case Messages.Key_Seven_15
                Message.Label = Messages.Sum_Seven_15

            Case Messages.Key_Seven_16
                Message.Label = Messages.Sum_Seven_16

            Case Messages.Key_Seven_17
                Message.Label = Messages.Sum_Seven_17

            Case Messages.Key_Seven_18
                Message.Label = Messages.Sum_Seven_18

            Case Messages.Key_Seven_19
                Message.Label = Messages.Sum_Seven_19

            ' Key_Seven_20 is also current on its own. For example, an input equal to Key_Seven_20
            ' returns Sum_Seven_20 with IsCurrent True, while Key_Seven_21 returns its label with
            ' IsCurrent False.
            Case Messages.Key_Seven_20
                Message.Label = Messages.Sum_Seven_20
                Message.IsCurrent = True

            Case Messages.Key_Seven_21
                Message.Label = Messages.Sum_Seven_21

            Case Messages.Key_Seven_22
                Message.Label = Messages.Sum_Seven_22

            Case Messages.Key_Seven_23
                Message.Label = Messages.Sum_Seven_23

            Case Messages.Key_Seven_24
                Message.Label = Messages.Sum_Seven_24

            Case Messages.Key_Seven_25
                Message.Label = Messages.Sum_Seven_25

            ' Unmatched input returns Sum_Seven_DEFAULT formatted with the raw value, and
            ' IsCurrent stays False.
            Case Else
                Message.Label = String.Format(Messages.Sum_Seven_DEFAULT, Value)
        End Select
        Return Message
    End Function

#End Region

#Region "Release Eight"

    ''' <summary>
    ''' Works like the other release lookups over the Key_Eight set of twenty-three keys,
    ''' Key_Eight_00 to Key_Eight_22. The current codes are 00 to 03 and the single key 13.
    ''' </summary>
    Public Shared Function GetRelease2003(ByVal Value As String) As ReleaseInfo
        Dim Message As New ReleaseInfo
        Message.IsCurrent = False
        Select Case Value
            ' The first four keys are current, and keys 04 to 12 after them are not.
            Case Messages.Key_Eight_00
                Message.Label = Messages.Sum_Eight_00
                Message.IsCurrent = True

            Case Messages.Key_Eight_01
                Message.Label = Messages.Sum_Eight_01
                Message.IsCurrent = True

            Case Messages.Key_Eight_02
                Message.Label = Messages.Sum_Eight_02
                Message.IsCurrent = True

            Case Messages.Key_Eight_03
                Message.Label = Messages.Sum_Eight_03
                Message.IsCurrent = True

            Case Messages.Key_Eight_04
                Message.Label = Messages.Sum_Eight_04

            Case Messages.Key_Eight_05
                Message.Label = Messages.Sum_Eight_05

            Case Messages.Key_Eight_06
                Message.Label = Messages.Sum_Eight_06

            Case Messages.Key_Eight_07
                Message.Label = Messages.Sum_Eight_07

            Case Messages.Key_Eight_08
                Message.Label = Messages.Sum_Eight_08

            Case Messages.Key_Eight_09
                Message.Label = Messages.Sum_Eight_09

            Case Messages.Key_Eight_10
                Message.Label = Messages.Sum_Eight_10

            Case Messages.Key_Eight_11
                Message.Label = Messages.Sum_Eight_11

            Case Messages.Key_Eight_12
                Message.Label = Messages.Sum_Eight_12

            ' Key_Eight_13 is the only current code outside the leading group. Keys 14 to 22 all
            ' leave IsCurrent False.
            Case Messages.Key_Eight_13
                Message.Label = Messages.Sum_Eight_13
                Message.IsCurrent = True

            Case Messages.Key_Eight_14
                Message.Label = Messages.Sum_Eight_14

            Case Messages.Key_Eight_15
                Message.Label = Messages.Sum_Eight_15

            Case Messages.Key_Eight_16
                Message.Label = Messages.Sum_Eight_16

            Case Messages.Key_Eight_17
                Message.Label = Messages.Sum_Eight_17

            Case Messages.Key_Eight_18
                Message.Label = Messages.Sum_Eight_18

            Case Messages.Key_Eight_19
                Message.Label = Messages.Sum_Eight_19

            Case Messages.Key_Eight_20
                Message.Label = Messages.Sum_Eight_20

            Case Messages.Key_Eight_21
                Message.Label = Messages.Sum_Eight_21

            Case Messages.Key_Eight_22
                Message.Label = Messages.Sum_Eight_22

            ' Unmatched input, including a Nothing value, gets Sum_Eight_DEFAULT with the value
            ' formatted at {0} (a Nothing value shows as empty there) and stays non-current.
            Case Else
                Message.Label = String.Format(Messages.Sum_Eight_DEFAULT, Value)
        End Select
        Return Message
    End Function

#End Region

#Region "Release Nine and Ten"

    Public Shared Function Sum_ReleaseNine(ByVal Value As String) As ReleaseInfo
        Return Nothing
    End Function

    Public Shared Function Sum_ReleaseTen(ByVal Value As String) As ReleaseInfo
        Return Nothing
    End Function

#End Region

End Class
