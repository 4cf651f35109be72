''' <summary>
''' Bundles stateless shared helpers for registry reading and writing, argument and GUID-string
''' checks, substring counting, language-code lookup and launching a shell target. The public
''' readers ReadRegistryInt and ReadRegistryString, and the writer WriteRegistryString, all go
''' through the private GetRegistryValue and SetRegistryValue. Those two open a subkey path relative
''' to a caller-supplied root key and dispose it before returning. ReadInstallEntries builds on the
''' readers, running a fresh lookup from the same root for every field it fills. ValidateGuid relies
''' on CountOccurrences to check the dash count before it splits the string, and the class holds no
''' fields, so no call order is required.
''' </summary>
Public NotInheritable Class Helpers

	''' <summary>
	''' Queries the value of a given subkey in the registry which is expected to be of a certain type.
	''' </summary>
	''' <param name="key">Subkey relative to the registry key passed as registryKeyToRead (e.g. Software\Microsoft\Office)</param>
	''' <param name="name">The name of the (sub)key entry to query</param>
	''' <param name="expectedCorrectRegistryType">Type the given subkey entry is expected to be</param>
	''' <param name="registryKeyToRead">Registry key to query information from (e.g. HKEY_CURRENT_USER)</param>
	Private Shared Function GetRegistryValue(ByVal key As String, ByVal name As String, ByVal expectedCorrectRegistryType As Microsoft.Win32.RegistryValueKind, ByVal registryKeyToRead As Microsoft.Win32.RegistryKey) As Object
		' An empty or Nothing subkey path makes the lookup return Nothing without touching the
		' registry, so a value sitting directly on the root key can't be read through this helper.
		If key IsNot Nothing AndAlso key.Length > 0 Then
			' OpenSubKey opens the path read-only and yields Nothing when it doesn't exist; the
			' Using block disposes the handle on every exit, including the early Return inside it.
			Using registrySubKey As Microsoft.Win32.RegistryKey = registryKeyToRead.OpenSubKey(key)
				' The kind check treats a value stored under another kind as absent, e.g. a number
				' stored as text when DWord is expected. GetValueKind throws an IOException when
				' the named value does not exist; it isn't caught here, so the public readers'
				' Catch blocks turn it into their default.
				If Not registrySubKey Is Nothing AndAlso registrySubKey.GetValueKind(name) = expectedCorrectRegistryType Then
					' GetValue returns the stored object boxed; the callers' DirectCast matches it
					' because the kind was already checked against the expected type.
					Return registrySubKey.GetValue(name)
				End If
			End Using
		End If
		' Reached for an empty path, a missing subkey or a kind mismatch, and the caller gets the
		' same Nothing for all three.
		Return Nothing
	End Function

	''' <summary>
	''' Writes a value of a given registry key, including to subkeys (e.g. "Software\vendor\key")
	''' </summary>
	''' <param name="key">Sets the value of an entry in this registry key OR subkey (-path)</param>
	''' <param name="name">Name of the entry to set (e.g. "CurrentUser")</param>
	''' <param name="value">Value to set the entry to (e.g. "Tester1234")</param>
	''' <param name="valueType">The type of registry entry to write (a list of possible registry value kinds 
	'''		can be found at: http://msdn.microsoft.com/en-us/library/microsoft.win32.registryvaluekind.aspx )</param>
	''' <param name="registryKeyToWrite">Registry key to write to (e.g. HKEY_CURRENT_USER)</param>
	Private Shared Function SetRegistryValue(ByVal key As String, ByVal name As String, ByVal value As String, _
	 ByVal valueType As Microsoft.Win32.RegistryValueKind, ByVal registryKeyToWrite As Microsoft.Win32.RegistryKey) As Object
		' Same empty-path guard as the reader: nothing is written and no error is raised.
		If key IsNot Nothing AndAlso key.Length > 0 Then
			' CreateSubKey opens the path for writing and creates each missing level of it, e.g.
			' "Software\vendor\key" creates both vendor and key when absent; failures such as
			' missing write access surface as exceptions.
			Using registrySubKey As Microsoft.Win32.RegistryKey = registryKeyToWrite.CreateSubKey(key)
				If Not registrySubKey Is Nothing Then
					' valueType decides how the registry stores the string; WriteRegistryString
					' always passes the String kind.
					registrySubKey.SetValue(name, value, valueType)
				End If
			End Using
		End If
		' The result is always Nothing and carries no success flag, so callers learn of a failure
		' only through an exception.
		Return Nothing
	End Function

	''' <summary>
	''' Counts the occurences of a given string in another string.
	''' </summary>
	''' <param name="inputValue">String to analyze</param>
	''' <param name="stringToFind">String to look for in the string</param>
	''' <returns>Number of occurences in the string</returns>
	Public Shared Function CountOccurrences(ByVal inputValue As String, ByVal stringToFind As String) As Integer
		' Only inputValue is checked here; stringToFind goes straight to IndexOf.
		If inputValue Is Nothing Then
			Throw New ArgumentNullException(Messages.EXCEPTION_OCCURENCE_VALUE_IS_NULL)
		End If

		Dim occurrenceCount As Integer = 0
		Dim currentIndex As Integer = 0

		' Matches are counted without overlap, because after each hit the search resumes past the
		' end of that match. For "a-b-c" and "-", hits at index 1 and 3 give 2; for "aaa" and "aa"
		' the count is 1, not 2.
		currentIndex = inputValue.IndexOf(stringToFind, currentIndex)
		While currentIndex <> -1
			currentIndex = currentIndex + stringToFind.Length
			occurrenceCount = occurrenceCount + 1
			' IndexOf accepts a start index equal to the string length and returns -1 there, so a
			' match that ends the string finishes the loop cleanly.
			currentIndex = inputValue.IndexOf(stringToFind, currentIndex)
		End While
		Return occurrenceCount
	End Function

	''' <summary>
	''' Maps a language code to a display name through a fixed table of paired constants held in
	''' Messages.
	''' </summary>
	Public Shared Function GetLanguageName(ByVal languageCode As String) As String
		' ToUpper makes the input side case-insensitive, so a code only matches if its constant in
		' Messages is stored in upper-case form; a Nothing languageCode raises
		' NullReferenceException here. Cases are tried top to bottom, so if two constants were
		' equal the earlier one would win.
		Select Case languageCode.ToUpper()
			' Each Case pairs a code constant with the name constant of the same index, so adding
			' a language means adding both constants in Messages and one Case here with matching
			' numbers.
			Case Messages.LANGUAGE_CODE_0
				Return Messages.LANGUAGE_NAME_0
			Case Messages.LANGUAGE_CODE_1
				Return Messages.LANGUAGE_NAME_1
			Case Messages.LANGUAGE_CODE_2
				Return Messages.LANGUAGE_NAME_2
			Case Messages.LANGUAGE_CODE_3
				Return Messages.LANGUAGE_NAME_3
			Case Messages.LANGUAGE_CODE_4
				Return Messages.LANGUAGE_NAME_4
			Case Messages.LANGUAGE_CODE_5
				Return Messages.LANGUAGE_NAME_5
			Case Messages.LANGUAGE_CODE_6
				Return Messages.LANGUAGE_NAME_6
			Case Messages.LANGUAGE_CODE_7
				Return Messages.LANGUAGE_NAME_7
			Case Messages.LANGUAGE_CODE_8
				Return Messages.LANGUAGE_NAME_8
			Case Messages.LANGUAGE_CODE_9
				Return Messages.LANGUAGE_NAME_9
			Case Messages.LANGUAGE_CODE_10
				Return Messages.LANGUAGE_NAME_10
			Case Messages.LANGUAGE_CODE_11
				Return Messages.LANGUAGE_NAME_11
			Case Messages.LANGUAGE_CODE_12
				Return Messages.LANGUAGE_NAME_12
			Case Messages.LANGUAGE_CODE_13
				Return Messages.LANGUAGE_NAME_13
			Case Messages.LANGUAGE_CODE_14
				Return Messages.LANGUAGE_NAME_14
			Case Messages.LANGUAGE_CODE_15
				Return Messages.LANGUAGE_NAME_15
			Case Messages.LANGUAGE_CODE_16
				Return Messages.LANGUAGE_NAME_16
			Case Messages.LANGUAGE_CODE_17
				Return Messages.LANGUAGE_NAME_17
			Case Messages.LANGUAGE_CODE_18
				Return Messages.LANGUAGE_NAME_18
			Case Messages.LANGUAGE_CODE_19
				Return Messages.LANGUAGE_NAME_19
			Case Messages.LANGUAGE_CODE_20
				Return Messages.LANGUAGE_NAME_20
			Case Messages.LANGUAGE_CODE_21
				Return Messages.LANGUAGE_NAME_21
			Case Messages.LANGUAGE_CODE_22
				Return Messages.LANGUAGE_NAME_22
			Case Messages.LANGUAGE_CODE_23
				Return Messages.LANGUAGE_NAME_23
			Case Messages.LANGUAGE_CODE_24
				Return Messages.LANGUAGE_NAME_24
			Case Messages.LANGUAGE_CODE_25
				Return Messages.LANGUAGE_NAME_25
			Case Messages.LANGUAGE_CODE_26
				Return Messages.LANGUAGE_NAME_26
			Case Messages.LANGUAGE_CODE_27
				Return Messages.LANGUAGE_NAME_27
			Case Messages.LANGUAGE_CODE_28
				Return Messages.LANGUAGE_NAME_28
			Case Messages.LANGUAGE_CODE_29
				Return Messages.LANGUAGE_NAME_29
			Case Messages.LANGUAGE_CODE_30
				Return Messages.LANGUAGE_NAME_30
			Case Messages.LANGUAGE_CODE_31
				Return Messages.LANGUAGE_NAME_31
			Case Messages.LANGUAGE_CODE_32
				Return Messages.LANGUAGE_NAME_32
			Case Messages.LANGUAGE_CODE_33
				Return Messages.LANGUAGE_NAME_33
			Case Messages.LANGUAGE_CODE_34
				Return Messages.LANGUAGE_NAME_34
			Case Messages.LANGUAGE_CODE_35
				Return Messages.LANGUAGE_NAME_35
			Case Messages.LANGUAGE_CODE_36
				Return Messages.LANGUAGE_NAME_36
			Case Messages.LANGUAGE_CODE_37
				Return Messages.LANGUAGE_NAME_37
			Case Messages.LANGUAGE_CODE_38
				Return Messages.LANGUAGE_NAME_38
			Case Messages.LANGUAGE_CODE_39
				Return Messages.LANGUAGE_NAME_39
			Case Messages.LANGUAGE_CODE_40
				Return Messages.LANGUAGE_NAME_40
			Case Messages.LANGUAGE_CODE_41
				Return Messages.LANGUAGE_NAME_41
			Case Messages.LANGUAGE_CODE_42
				Return Messages.LANGUAGE_NAME_42
			Case Messages.LANGUAGE_CODE_43
				Return Messages.LANGUAGE_NAME_43
			Case Messages.LANGUAGE_CODE_44
				Return Messages.LANGUAGE_NAME_44
			Case Messages.LANGUAGE_CODE_45
				Return Messages.LANGUAGE_NAME_45
			Case Messages.LANGUAGE_CODE_46
				Return Messages.LANGUAGE_NAME_46
			Case Messages.LANGUAGE_CODE_47
				Return Messages.LANGUAGE_NAME_47
			Case Messages.LANGUAGE_CODE_48
				Return Messages.LANGUAGE_NAME_48
			Case Messages.LANGUAGE_CODE_49
				Return Messages.LANGUAGE_NAME_49
			Case Messages.LANGUAGE_CODE_50
				Return Messages.LANGUAGE_NAME_50
			Case Messages.LANGUAGE_CODE_51
				Return Messages.LANGUAGE_NAME_51
			Case Messages.LANGUAGE_CODE_52
				Return Messages.LANGUAGE_NAME_52
			Case Messages.LANGUAGE_CODE_53
				Return Messages.LANGUAGE_NAME_53
			Case Messages.LANGUAGE_CODE_54
				Return Messages.LANGUAGE_NAME_54
			Case Messages.LANGUAGE_CODE_55
				Return Messages.LANGUAGE_NAME_55
			Case Messages.LANGUAGE_CODE_56
				Return Messages.LANGUAGE_NAME_56
			Case Messages.LANGUAGE_CODE_57
				Return Messages.LANGUAGE_NAME_57
			Case Messages.LANGUAGE_CODE_58
				Return Messages.LANGUAGE_NAME_58
			Case Messages.LANGUAGE_CODE_59
				Return Messages.LANGUAGE_NAME_59
			Case Messages.LANGUAGE_CODE_60
				Return Messages.LANGUAGE_NAME_60
			Case Messages.LANGUAGE_CODE_61
				Return Messages.LANGUAGE_NAME_61
			Case Messages.LANGUAGE_CODE_62
				Return Messages.LANGUAGE_NAME_62
			Case Messages.LANGUAGE_CODE_63
				Return Messages.LANGUAGE_NAME_63
			Case Messages.LANGUAGE_CODE_64
				Return Messages.LANGUAGE_NAME_64
			Case Messages.LANGUAGE_CODE_65
				Return Messages.LANGUAGE_NAME_65
			Case Messages.LANGUAGE_CODE_66
				Return Messages.LANGUAGE_NAME_66
			Case Messages.LANGUAGE_CODE_67
				Return Messages.LANGUAGE_NAME_67
			Case Messages.LANGUAGE_CODE_68
				Return Messages.LANGUAGE_NAME_68
			Case Messages.LANGUAGE_CODE_69
				Return Messages.LANGUAGE_NAME_69
			Case Messages.LANGUAGE_CODE_70
				Return Messages.LANGUAGE_NAME_70
			Case Messages.LANGUAGE_CODE_71
				Return Messages.LANGUAGE_NAME_71
			Case Messages.LANGUAGE_CODE_72
				Return Messages.LANGUAGE_NAME_72
			Case Messages.LANGUAGE_CODE_73
				Return Messages.LANGUAGE_NAME_73
			Case Messages.LANGUAGE_CODE_74
				Return Messages.LANGUAGE_NAME_74
			Case Messages.LANGUAGE_CODE_75
				Return Messages.LANGUAGE_NAME_75
			Case Messages.LANGUAGE_CODE_76
				Return Messages.LANGUAGE_NAME_76
			Case Messages.LANGUAGE_CODE_77
				Return Messages.LANGUAGE_NAME_77
			Case Messages.LANGUAGE_CODE_78
				Return Messages.LANGUAGE_NAME_78
			Case Messages.LANGUAGE_CODE_79
				Return Messages.LANGUAGE_NAME_79
			Case Messages.LANGUAGE_CODE_80
				Return Messages.LANGUAGE_NAME_80
			Case Messages.LANGUAGE_CODE_81
				Return Messages.LANGUAGE_NAME_81
			Case Messages.LANGUAGE_CODE_82
				Return Messages.LANGUAGE_NAME_82
			Case Messages.LANGUAGE_CODE_83
				Return Messages.LANGUAGE_NAME_83
			Case Messages.LANGUAGE_CODE_84
				Return Messages.LANGUAGE_NAME_84
			Case Messages.LANGUAGE_CODE_85
				Return Messages.LANGUAGE_NAME_85
			Case Messages.LANGUAGE_CODE_86
				Return Messages.LANGUAGE_NAME_86
			Case Messages.LANGUAGE_CODE_87
				Return Messages.LANGUAGE_NAME_87
			Case Messages.LANGUAGE_CODE_88
				Return Messages.LANGUAGE_NAME_88
			Case Messages.LANGUAGE_CODE_89
				Return Messages.LANGUAGE_NAME_89
			Case Messages.LANGUAGE_CODE_90
				Return Messages.LANGUAGE_NAME_90
			Case Messages.LANGUAGE_CODE_91
				Return Messages.LANGUAGE_NAME_91
			Case Messages.LANGUAGE_CODE_92
				Return Messages.LANGUAGE_NAME_92
			Case Messages.LANGUAGE_CODE_93
				Return Messages.LANGUAGE_NAME_93
			Case Messages.LANGUAGE_CODE_94
				Return Messages.LANGUAGE_NAME_94
			Case Messages.LANGUAGE_CODE_95
				Return Messages.LANGUAGE_NAME_95
			Case Messages.LANGUAGE_CODE_96
				Return Messages.LANGUAGE_NAME_96
			Case Messages.LANGUAGE_CODE_97
				Return Messages.LANGUAGE_NAME_97
			Case Messages.LANGUAGE_CODE_98
				Return Messages.LANGUAGE_NAME_98
			Case Messages.LANGUAGE_CODE_99
				Return Messages.LANGUAGE_NAME_99
			Case Messages.LANGUAGE_CODE_100
				Return Messages.LANGUAGE_NAME_100
			Case Messages.LANGUAGE_CODE_101
				Return Messages.LANGUAGE_NAME_101
			Case Messages.LANGUAGE_CODE_102
				Return Messages.LANGUAGE_NAME_102
			Case Messages.LANGUAGE_CODE_103
				Return Messages.LANGUAGE_NAME_103
			Case Messages.LANGUAGE_CODE_104
				Return Messages.LANGUAGE_NAME_104
			Case Messages.LANGUAGE_CODE_105
				Return Messages.LANGUAGE_NAME_105
			Case Messages.LANGUAGE_CODE_106
				Return Messages.LANGUAGE_NAME_106
			Case Messages.LANGUAGE_CODE_107
				Return Messages.LANGUAGE_NAME_107
			Case Messages.LANGUAGE_CODE_108
				Return Messages.LANGUAGE_NAME_108
			Case Messages.LANGUAGE_CODE_109
				Return Messages.LANGUAGE_NAME_109
			Case Messages.LANGUAGE_CODE_110
				Return Messages.LANGUAGE_NAME_110
			Case Messages.LANGUAGE_CODE_111
				Return Messages.LANGUAGE_NAME_111
			Case Messages.LANGUAGE_CODE_112
				Return Messages.LANGUAGE_NAME_112
			Case Messages.LANGUAGE_CODE_113
				Return Messages.LANGUAGE_NAME_113
			Case Messages.LANGUAGE_CODE_114
				Return Messages.LANGUAGE_NAME_114
			Case Messages.LANGUAGE_CODE_115
				Return Messages.LANGUAGE_NAME_115
			Case Messages.LANGUAGE_CODE_116
				Return Messages.LANGUAGE_NAME_116
			Case Messages.LANGUAGE_CODE_117
				Return Messages.LANGUAGE_NAME_117
			Case Messages.LANGUAGE_CODE_118
				Return Messages.LANGUAGE_NAME_118
			Case Messages.LANGUAGE_CODE_119
				Return Messages.LANGUAGE_NAME_119
			Case Messages.LANGUAGE_CODE_120
				Return Messages.LANGUAGE_NAME_120
			Case Messages.LANGUAGE_CODE_121
				Return Messages.LANGUAGE_NAME_121
			Case Messages.LANGUAGE_CODE_122
				Return Messages.LANGUAGE_NAME_122
			Case Messages.LANGUAGE_CODE_123
				Return Messages.LANGUAGE_NAME_123
			Case Messages.LANGUAGE_CODE_124
				Return Messages.LANGUAGE_NAME_124
			Case Messages.LANGUAGE_CODE_125
				Return Messages.LANGUAGE_NAME_125
			Case Messages.LANGUAGE_CODE_126
				Return Messages.LANGUAGE_NAME_126
			Case Messages.LANGUAGE_CODE_127
				Return Messages.LANGUAGE_NAME_127
			Case Messages.LANGUAGE_CODE_128
				Return Messages.LANGUAGE_NAME_128
			Case Messages.LANGUAGE_CODE_129
				Return Messages.LANGUAGE_NAME_129
			Case Messages.LANGUAGE_CODE_130
				Return Messages.LANGUAGE_NAME_130
			Case Messages.LANGUAGE_CODE_131
				Return Messages.LANGUAGE_NAME_131
			Case Messages.LANGUAGE_CODE_132
				Return Messages.LANGUAGE_NAME_132
			Case Messages.LANGUAGE_CODE_133
				Return Messages.LANGUAGE_NAME_133
			Case Messages.LANGUAGE_CODE_134
				Return Messages.LANGUAGE_NAME_134
			Case Messages.LANGUAGE_CODE_135
				Return Messages.LANGUAGE_NAME_135
			Case Messages.LANGUAGE_CODE_136
				Return Messages.LANGUAGE_NAME_136
			Case Messages.LANGUAGE_CODE_137
				Return Messages.LANGUAGE_NAME_137
			Case Messages.LANGUAGE_CODE_138
				Return Messages.LANGUAGE_NAME_138
			Case Messages.LANGUAGE_CODE_139
				Return Messages.LANGUAGE_NAME_139
			Case Messages.LANGUAGE_CODE_140
				Return Messages.LANGUAGE_NAME_140
			Case Messages.LANGUAGE_CODE_141
				Return Messages.LANGUAGE_NAME_141
			Case Messages.LANGUAGE_CODE_142
				Return Messages.LANGUAGE_NAME_142
			Case Messages.LANGUAGE_CODE_143
				Return Messages.LANGUAGE_NAME_143
			Case Messages.LANGUAGE_CODE_144
				Return Messages.LANGUAGE_NAME_144
			Case Messages.LANGUAGE_CODE_145
				Return Messages.LANGUAGE_NAME_145
			Case Messages.LANGUAGE_CODE_146
				Return Messages.LANGUAGE_NAME_146
			Case Messages.LANGUAGE_CODE_147
				Return Messages.LANGUAGE_NAME_147
			Case Messages.LANGUAGE_CODE_148
				Return Messages.LANGUAGE_NAME_148
			Case Messages.LANGUAGE_CODE_149
				Return Messages.LANGUAGE_NAME_149
			Case Messages.LANGUAGE_CODE_150
				Return Messages.LANGUAGE_NAME_150
			Case Messages.LANGUAGE_CODE_151
				Return Messages.LANGUAGE_NAME_151
			Case Messages.LANGUAGE_CODE_152
				Return Messages.LANGUAGE_NAME_152
			Case Messages.LANGUAGE_CODE_153
				Return Messages.LANGUAGE_NAME_153
			Case Messages.LANGUAGE_CODE_154
				Return Messages.LANGUAGE_NAME_154
			Case Messages.LANGUAGE_CODE_155
				Return Messages.LANGUAGE_NAME_155
			Case Messages.LANGUAGE_CODE_156
				Return Messages.LANGUAGE_NAME_156
			Case Messages.LANGUAGE_CODE_157
				Return Messages.LANGUAGE_NAME_157
			Case Messages.LANGUAGE_CODE_158
				Return Messages.LANGUAGE_NAME_158
			Case Messages.LANGUAGE_CODE_159
				Return Messages.LANGUAGE_NAME_159
			Case Messages.LANGUAGE_CODE_160
				Return Messages.LANGUAGE_NAME_160
			Case Messages.LANGUAGE_CODE_161
				Return Messages.LANGUAGE_NAME_161
			Case Messages.LANGUAGE_CODE_162
				Return Messages.LANGUAGE_NAME_162
			Case Messages.LANGUAGE_CODE_163
				Return Messages.LANGUAGE_NAME_163
			Case Messages.LANGUAGE_CODE_164
				Return Messages.LANGUAGE_NAME_164
			Case Messages.LANGUAGE_CODE_165
				Return Messages.LANGUAGE_NAME_165
			Case Messages.LANGUAGE_CODE_166
				Return Messages.LANGUAGE_NAME_166
			Case Messages.LANGUAGE_CODE_167
				Return Messages.LANGUAGE_NAME_167
			Case Messages.LANGUAGE_CODE_168
				Return Messages.LANGUAGE_NAME_168
			Case Messages.LANGUAGE_CODE_169
				Return Messages.LANGUAGE_NAME_169
			Case Messages.LANGUAGE_CODE_170
				Return Messages.LANGUAGE_NAME_170
			Case Messages.LANGUAGE_CODE_171
				Return Messages.LANGUAGE_NAME_171
			Case Messages.LANGUAGE_CODE_172
				Return Messages.LANGUAGE_NAME_172
			Case Messages.LANGUAGE_CODE_173
				Return Messages.LANGUAGE_NAME_173
			Case Messages.LANGUAGE_CODE_174
				Return Messages.LANGUAGE_NAME_174
			Case Messages.LANGUAGE_CODE_175
				Return Messages.LANGUAGE_NAME_175
			Case Messages.LANGUAGE_CODE_176
				Return Messages.LANGUAGE_NAME_176
			Case Messages.LANGUAGE_CODE_177
				Return Messages.LANGUAGE_NAME_177
			Case Messages.LANGUAGE_CODE_178
				Return Messages.LANGUAGE_NAME_178
			Case Messages.LANGUAGE_CODE_179
				Return Messages.LANGUAGE_NAME_179
			Case Messages.LANGUAGE_CODE_180
				Return Messages.LANGUAGE_NAME_180
			Case Messages.LANGUAGE_CODE_181
				Return Messages.LANGUAGE_NAME_181
			Case Messages.LANGUAGE_CODE_182
				Return Messages.LANGUAGE_NAME_182
			Case Messages.LANGUAGE_CODE_183
				Return Messages.LANGUAGE_NAME_183
			Case Messages.LANGUAGE_CODE_184
				Return Messages.LANGUAGE_NAME_184
			Case Messages.LANGUAGE_CODE_185
				Return Messages.LANGUAGE_NAME_185
			Case Messages.LANGUAGE_CODE_186
				Return Messages.LANGUAGE_NAME_186
			Case Messages.LANGUAGE_CODE_187
				Return Messages.LANGUAGE_NAME_187
			Case Messages.LANGUAGE_CODE_188
				Return Messages.LANGUAGE_NAME_188
			Case Messages.LANGUAGE_CODE_189
				Return Messages.LANGUAGE_NAME_189
			Case Messages.LANGUAGE_CODE_190
				Return Messages.LANGUAGE_NAME_190
			Case Messages.LANGUAGE_CODE_191
				Return Messages.LANGUAGE_NAME_191
			Case Messages.LANGUAGE_CODE_192
				Return Messages.LANGUAGE_NAME_192
			Case Messages.LANGUAGE_CODE_193
				Return Messages.LANGUAGE_NAME_193
			Case Messages.LANGUAGE_CODE_194
				Return Messages.LANGUAGE_NAME_194
			Case Messages.LANGUAGE_CODE_195
				Return Messages.LANGUAGE_NAME_195
			Case Messages.LANGUAGE_CODE_196
				Return Messages.LANGUAGE_NAME_196
			Case Messages.LANGUAGE_CODE_197
				Return Messages.LANGUAGE_NAME_197
			Case Messages.LANGUAGE_CODE_198
				Return Messages.LANGUAGE_NAME_198
			Case Messages.LANGUAGE_CODE_199
				Return Messages.LANGUAGE_NAME_199
			Case Messages.LANGUAGE_CODE_200
				Return Messages.LANGUAGE_NAME_200
			Case Messages.LANGUAGE_CODE_201
				Return Messages.LANGUAGE_NAME_201
			Case Messages.LANGUAGE_CODE_202
				Return Messages.LANGUAGE_NAME_202
			Case Messages.LANGUAGE_CODE_203
				Return Messages.LANGUAGE_NAME_203
			Case Messages.LANGUAGE_CODE_204
				Return Messages.LANGUAGE_NAME_204
			Case Messages.LANGUAGE_CODE_205
				Return Messages.LANGUAGE_NAME_205
			Case Messages.LANGUAGE_CODE_206
				Return Messages.LANGUAGE_NAME_206
			Case Messages.LANGUAGE_CODE_207
				Return Messages.LANGUAGE_NAME_207
			Case Messages.LANGUAGE_CODE_208
				Return Messages.LANGUAGE_NAME_208
			Case Messages.LANGUAGE_CODE_209
				Return Messages.LANGUAGE_NAME_209
			Case Messages.LANGUAGE_CODE_210
				Return Messages.LANGUAGE_NAME_210
			Case Messages.LANGUAGE_CODE_211
				Return Messages.LANGUAGE_NAME_211
			Case Messages.LANGUAGE_CODE_212
				Return Messages.LANGUAGE_NAME_212
			Case Messages.LANGUAGE_CODE_213
				Return Messages.LANGUAGE_NAME_213
			Case Messages.LANGUAGE_CODE_214
				Return Messages.LANGUAGE_NAME_214
			Case Messages.LANGUAGE_CODE_215
				Return Messages.LANGUAGE_NAME_215
			Case Messages.LANGUAGE_CODE_216
				Return Messages.LANGUAGE_NAME_216
			Case Messages.LANGUAGE_CODE_217
				Return Messages.LANGUAGE_NAME_217
			Case Messages.LANGUAGE_CODE_218
				Return Messages.LANGUAGE_NAME_218
			Case Messages.LANGUAGE_CODE_219
				Return Messages.LANGUAGE_NAME_219
			Case Messages.LANGUAGE_CODE_220
				Return Messages.LANGUAGE_NAME_220
			Case Messages.LANGUAGE_CODE_221
				Return Messages.LANGUAGE_NAME_221
			Case Messages.LANGUAGE_CODE_222
				Return Messages.LANGUAGE_NAME_222
			Case Messages.LANGUAGE_CODE_223
				Return Messages.LANGUAGE_NAME_223
			Case Messages.LANGUAGE_CODE_224
				Return Messages.LANGUAGE_NAME_224
			Case Messages.LANGUAGE_CODE_225
				Return Messages.LANGUAGE_NAME_225
			Case Messages.LANGUAGE_CODE_226
				Return Messages.LANGUAGE_NAME_226
			Case Messages.LANGUAGE_CODE_227
				Return Messages.LANGUAGE_NAME_227
			Case Messages.LANGUAGE_CODE_228
				Return Messages.LANGUAGE_NAME_228
			Case Messages.LANGUAGE_CODE_229
				Return Messages.LANGUAGE_NAME_229
			Case Messages.LANGUAGE_CODE_230
				Return Messages.LANGUAGE_NAME_230
			Case Messages.LANGUAGE_CODE_231
				Return Messages.LANGUAGE_NAME_231
			Case Messages.LANGUAGE_CODE_232
				Return Messages.LANGUAGE_NAME_232
			Case Messages.LANGUAGE_CODE_233
				Return Messages.LANGUAGE_NAME_233
			Case Messages.LANGUAGE_CODE_234
				Return Messages.LANGUAGE_NAME_234
			Case Messages.LANGUAGE_CODE_235
				Return Messages.LANGUAGE_NAME_235
			Case Messages.LANGUAGE_CODE_236
				Return Messages.LANGUAGE_NAME_236
			Case Messages.LANGUAGE_CODE_237
				Return Messages.LANGUAGE_NAME_237
			Case Else
				' An unmatched code is not an error: the original, un-upper-cased input is
				' formatted into the unknown-language message, so the caller always gets a
				' displayable string.
				Return String.Format(Messages.UNKNOWN_LANGUAGE, languageCode)
		End Select
	End Function

	''' <summary>
	''' Returns the install entries found in the subkeys of the given key whose names end with the filter.
	''' </summary>
	''' <param name="registryKeyToRead">Registry key to query information from (e.g. HKEY_CURRENT_USER)</param>
	''' <param name="key">(Parent) key to obtain information from</param>
	''' <param name="filter">Filter to reduce results</param>
	''' <returns>List filled with the install entries found on the current system</returns>
	Public Shared Function ReadInstallEntries(ByVal registryKeyToRead As Microsoft.Win32.RegistryKey, _
	 ByVal key As String, ByVal filter As String) As System.Collections.Generic.List(Of UninstallData)
		' This list is returned even when no subkey matches. An empty list therefore means the key
		' was found but nothing matched, while Nothing means the key path was empty or could not
		' be opened.
		Dim entries As New List(Of UninstallData)

		If key IsNot Nothing AndAlso key.Length > 0 Then
			' The parent key is opened only to list its subkey names; every value below is read
			' through a separate lookup that starts again from registryKeyToRead.
			Using registrySubKey As Microsoft.Win32.RegistryKey = registryKeyToRead.OpenSubKey(key)
				If Not registrySubKey Is Nothing Then
					' GetSubKeyNames lists only direct children, so entries nested more than one
					' level below key are not examined.
					Dim subKeys As String() = registrySubKey.GetSubKeyNames()
					For Each subKey As String In subKeys
						' EndsWith is a case-sensitive, culture-sensitive suffix test; e.g. with
						' filter "_01" a subkey "Entry_01" matches but "Entry_1" does not.
						If subKey.EndsWith(filter) Then
							Dim entry As New UninstallData
							' RawData keeps the unmodified subkey name, whether or not any of the
							' values below can be read.
							entry.RawData = subKey
							' Each field's path is key + a per-field fragment from Messages +
							' subKey, so those fragments decide where each value is looked up. A
							' missing or differently typed string value leaves String.Empty.
							entry.Name = ReadRegistryString(registryKeyToRead, _
							 key + Messages.REGISTRY_PATH_NAME + subKey, Messages.REGISTRY_VALUE_NAME, _
							  String.Empty)
							entry.Version = ReadRegistryString(registryKeyToRead, _
							 key + Messages.REGISTRY_PATH_VERSION + subKey, Messages.REGISTRY_VALUE_VERSION, _
							  String.Empty)
							entry.Suffix = ReadRegistryString(registryKeyToRead, _
							 key + Messages.REGISTRY_PATH_SUFFIX + subKey, Messages.REGISTRY_VALUE_SUFFIX, _
							  String.Empty)
							' -1 is what ReadRegistryInt hands back when its lookup throws, e.g.
							' when the named value is absent from an existing subkey.
							entry.Major = ReadRegistryInt(registryKeyToRead, _
							 key + Messages.REGISTRY_PATH_MAJOR + subKey, Messages.REGISTRY_VALUE_MAJOR, _
							  -1)
							entry.Minor = ReadRegistryInt(registryKeyToRead, _
							 key + Messages.REGISTRY_PATH_MINOR + subKey, Messages.REGISTRY_VALUE_MINOR, _
							  -1)
							entry.Revision = ReadRegistryInt(registryKeyToRead, _
							 key + Messages.REGISTRY_PATH_REVISION + subKey, Messages.REGISTRY_VALUE_REVISION, _
							  -1)

							' Every subkey that passes the filter yields exactly one entry, even
							' when none of its values could be read.
							entries.Add(entry)
						End If
					Next
				Else
					' Returning from inside the Using block still disposes registrySubKey.
					Return Nothing
				End If
			End Using
		Else
			' An empty or Nothing key path gives Nothing, the same result as a key that can't be
			' opened.
			Return Nothing
		End If
		Return entries
	End Function

	''' <summary>
	''' Returns the value of the given key within the given entry as integer (DWORD).
	''' </summary>
	''' <param name="registryKeyToRead">Registry key to query information from (e.g. HKEY_CURRENT_USER)</param>
	''' <param name="key">Key to read out of</param>
	''' <param name="name">Name of the key entry</param>
	''' <param name="defaultValue">Value to return in case the entry could not be read</param>
	''' <returns></returns>
	Public Shared Function ReadRegistryInt(ByVal registryKeyToRead As Microsoft.Win32.RegistryKey, _
	 ByVal key As String, ByVal name As String, ByVal defaultValue As Integer) As Integer
		Try
			' The lookup demands the DWord kind, and DirectCast unboxes the stored Integer. Any
			' exception from opening or querying the key, such as the IOException for an absent
			' value name, lands in the Catch below.
			Return DirectCast(GetRegistryValue(key, name, Microsoft.Win32.RegistryValueKind.DWord, registryKeyToRead), Integer)
		Catch
			' The bare Catch takes every exception type, so an access problem and an absent value
			' look the same to the caller.
			Return defaultValue
		End Try
	End Function

	''' <summary>
	''' Returns the value of the given key within the given entry as string.
	''' </summary>
	''' <param name="registryKeyToRead">Registry key to query information from (e.g. HKEY_CURRENT_USER)</param>
	''' <param name="key">Key to read out of</param>
	''' <param name="name">Name of the key entry</param>
	''' <param name="defaultValue">Value to return in case the entry could not be read</param>
	''' <returns></returns>
	Public Shared Function ReadRegistryString(ByVal registryKeyToRead As Microsoft.Win32.RegistryKey, _
	 ByVal key As String, ByVal name As String, ByVal defaultValue As String) As String
		Try
			' Only values stored with the String kind are accepted; an ExpandString value with the
			' same name is treated as absent.
			Dim result As String = DirectCast(GetRegistryValue(key, name, Microsoft.Win32.RegistryValueKind.String, registryKeyToRead), String)
			' Nothing arrives here for an empty path, a missing subkey or a kind mismatch, and
			' each of these maps to defaultValue.
			If result Is Nothing Then
				Return defaultValue
			End If
			Return result
		Catch
			' Exceptions also map to defaultValue, including the IOException for an absent value
			' name, so registry problems never propagate out of this method.
			Return defaultValue
		End Try
	End Function

	''' <summary>
	''' Writes the given value to the given key (within the given name) as string to the given registry key.
	''' </summary>
	''' <param name="registryKeyToWrite">Registry key to query information from (e.g. HKEY_CURRENT_USER)</param>
	''' <param name="key">Subkey to read out of</param>
	''' <param name="name">Name of the value within the key to write</param>
	''' <param name="value">Value to write into the name of the given key</param>
	Public Shared Sub WriteRegistryString(ByVal registryKeyToWrite As Microsoft.Win32.RegistryKey, ByVal key As String, _
	 ByVal name As String, ByVal value As String)
		' Whatever SetRegistryValue throws stops here, for example when the root key can't be
		' written to, so the caller gets no sign that the write failed.
		Try
			SetRegistryValue(key, name, value, Microsoft.Win32.RegistryValueKind.String, registryKeyToWrite)
		Catch
			' Do not write registry information for the time being
		End Try
	End Sub

	''' <summary>
	''' Validates the COM Id to be sure it will not fail when used to create a COM object.
	''' </summary>
	''' <param name="guid">COM Id</param>
	Public Shared Sub ValidateGuid(ByVal guid As String)
		' Bracket and length checks first, because this is quick
		If Not (guid.StartsWith("{") AndAlso guid.EndsWith("}")) Then
			' A Nothing guid never reaches this point because StartsWith raises
			' NullReferenceException first. This message reports the value exactly as passed,
			' braces included.
			Throw New ArgumentException(String.Format(Messages.EXCEPTION_MISSING_CURLY_BRACKETS, guid))
		End If

		' 38 is 32 digit positions, 4 dashes and 2 braces, as in
		' "{XXXXXXXX-XXXX-XXXX-XXXX-XXXXXXXXXXXX}"; only the number of characters is checked here.
		If guid.Length <> 38 Then
			Throw New ArgumentException(String.Format(Messages.EXCEPTION_WRONG_LENGTH, guid.Length, guid))
		End If

		' TrimStart and TrimEnd remove every leading or trailing brace, not just one. For the
		' usual one-brace form this leaves 36 characters, and the messages below report this
		' trimmed form.
		guid = guid.TrimStart("{"c)
		guid = guid.TrimEnd("}"c)

		' Dash count and segment length checks next.
		Dim dashCount As Integer = CountOccurrences(guid, "-")
		' Exactly four dashes means Split yields exactly five segments, so indexes 0 to 4 below
		' can't go out of range.
		If dashCount <> 4 Then
			Throw New ArgumentException(String.Format(Messages.EXCEPTION_WRONG_DASH_COUNT, dashCount, guid))
		End If

		Dim segments() As String = guid.Split("-"c)
		Dim seg0Len As Integer = segments(0).Length
		Dim seg1Len As Integer = segments(1).Length
		Dim seg2Len As Integer = segments(2).Length
		Dim seg3Len As Integer = segments(3).Length
		Dim seg4Len As Integer = segments(4).Length

		' Segments are checked left to right against 8, 4, 4, 4 and 12, and the first mismatch
		' throws. For example, segments of length 7, 5, 4, 4 and 12 fail here with 7, and the
		' wrong second segment is never reported.
		If seg0Len <> 8 Then
			Throw New ArgumentException( _
			 String.Format(Messages.EXCEPTION_WRONG_SEGMENT_LENGTH_0, seg0Len, guid))
		End If

		If seg1Len <> 4 Then
			Throw New ArgumentException( _
			 String.Format(Messages.EXCEPTION_WRONG_SEGMENT_LENGTH_1, seg1Len, guid))
		End If

		If seg2Len <> 4 Then
			Throw New ArgumentException( _
			 String.Format(Messages.EXCEPTION_WRONG_SEGMENT_LENGTH_2, seg2Len, guid))
		End If

		If seg3Len <> 4 Then
			Throw New ArgumentException( _
			 String.Format(Messages.EXCEPTION_WRONG_SEGMENT_LENGTH_3, seg3Len, guid))
		End If

		' Passing this last check ends validation with no return value, so success is signalled
		' only by the absence of an exception.
		If seg4Len <> 12 Then
			Throw New ArgumentException( _
			 String.Format(Messages.EXCEPTION_WRONG_SEGMENT_LENGTH_4, seg4Len, guid))
		End If
	End Sub

	''' <summary>
	''' Validates that the given parameter is not nothing/null.
	''' </summary>
	''' <param name="parameter">Actual object to test for being nothing/null</param>
	''' <param name="parameterName">Name of the parameter as string</param>
	''' <param name="message">Message to add to the exception</param>
	Public Shared Sub RequireNotNull(ByVal parameter As Object, ByVal parameterName As String, ByVal message As String)
		' Only Nothing is rejected; a boxed 0 or an empty string passes.
		If parameter Is Nothing Then
			' parameterName and message fill the placeholders of the Messages format string in
			' that order.
			Throw New ArgumentNullException(String.Format(Messages.EXCEPTION_PARAMETER_NULL, parameterName, message))
		End If
	End Sub

	''' <summary>
	''' Validates that the given string parameter is not nothing/null as well as not empty.
	''' </summary>
	''' <param name="parameter">Actual string to test for being nothing/null as well as empty</param>
	''' <param name="parameterName">Name of the parameter as string</param>
	''' <param name="message">Message to add to the exception</param>
	Public Shared Sub RequireNotNullOrEmpty(ByVal parameter As String, ByVal parameterName As String, ByVal message As String)
		' OrElse short-circuits, so Length is never read on Nothing; a string of only spaces has a
		' non-zero length and passes.
		If parameter Is Nothing OrElse parameter.Length = 0 Then
			' Unlike RequireNotNull, both failures raise ArgumentException, so a caller can't tell
			' a Nothing value from an empty one by exception type.
			Throw New ArgumentException(String.Format(Messages.EXCEPTION_PARAMETER_NOT_SET, parameterName, message))
		End If
	End Sub

	''' <summary>
	''' Starts the default Internet browser and displays the given web page, if it is registered.
	''' </summary>
	''' <param name="id">Web page to open</param>
	Public Shared Sub OpenInShell(ByVal id As String)
		Dim startInfo As New System.Diagnostics.ProcessStartInfo
		' UseShellExecute set to True hands the target to the operating system shell, which picks
		' the program registered for it instead of starting an executable directly.
		startInfo.UseShellExecute = True
		' id is inserted into the Messages.WWW_DOT format, and the resulting text is used
		' unchanged as the shell target.
		startInfo.FileName = String.Format(Messages.WWW_DOT, id)

		' Process.Start raises an exception when the shell has no handler for the target. Nothing
		' here catches it, so it reaches the caller, and the returned Process object is discarded.
		System.Diagnostics.Process.Start(startInfo)
	End Sub
End Class
