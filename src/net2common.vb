Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Shared helpers of every form: INI files, settings, translations, the licence check, shortcuts
''' and small file helpers.
''' </summary>
Public Module net2common

    Public Const softwareTitle As String = "Wipe"

    ''' <summary>
    ''' The public half of the key that signs PRO licences. Only the licence issuer holds the private
    ''' half, so no licence can be made from this program.
    ''' </summary>
    Private Const licencePublicKey As String = "<RSAKeyValue><Modulus>sW8eLdzEB+uHiMBreEJw1r6OiyCl+D7gZZAyBz6+FNcDsjbQ3D7WZQFKok5yJ19n+hmLcSXMFElEcz4v0gOW08oDbfRikRwJKZWLo2kn+xpP4Oqwfq1dLqhqxjt4XWxAuwzLYqcBHfqbCHhaVDt3u5rEvVwquG7awnA6JwWRMivRByZ28cVxcCYF/TWMyAP653PtAs1I+QA3l6qU3TBcUSntWusGqM2ThsmekDn8Zfdf0sySgck2s7LkZoIdyKY36ela1UOKxa7a6scJ6WNyLrH58bLKoSORz90cgzs+DrmC6sKbNzGqrDfl2YPebqmHB5QSHW9l/fAHQWzYeSjXjQ==</Modulus><Exponent>AQAB</Exponent></RSAKeyValue>"

    ' INI files are read and written by the UI thread and by the cleaning threads.
    Private iniLock As New Object

#Region "INI files"

    ''' <summary>
    ''' Reads a value the way GetPrivateProfileString does: section and key names are
    ''' case-insensitive, the first match wins, the value is trimmed and one pair of surrounding
    ''' quotes is dropped. A missing file, section or key gives the default.
    ''' </summary>
    Public Function ReadINI(ByVal section As String, ByVal key As String, ByVal file As String, Optional ByVal defaultValue As String = "") As String
        SyncLock iniLock
            Dim lines() As String
            Try
                lines = System.IO.File.ReadAllLines(file)
            Catch ex As IOException
                Return defaultValue
            End Try
            Dim inSection As Boolean = False
            For Each line As String In lines
                Dim l As String = line.Trim()
                If l.StartsWith("[") And l.EndsWith("]") Then
                    inSection = String.Equals(l.Substring(1, l.Length - 2).Trim(), section, StringComparison.OrdinalIgnoreCase)
                ElseIf inSection And InStr(l, "=") > 0 Then
                    If String.Equals(l.Substring(0, InStr(l, "=") - 1).Trim(), key, StringComparison.OrdinalIgnoreCase) Then
                        Dim value As String = l.Substring(InStr(l, "=")).Trim()
                        If value.Length >= 2 And value.StartsWith("""") And value.EndsWith("""") Then value = value.Substring(1, value.Length - 2)
                        Return value
                    End If
                End If
            Next
            Return defaultValue
        End SyncLock
    End Function

    ''' <summary>
    ''' Writes a value the way WritePrivateProfileString does: the file and the section are made
    ''' when missing, an existing key is replaced in place, a new key goes after the last line of
    ''' its section, and every other line stays as it was.
    ''' </summary>
    Public Sub WriteINI(ByVal section As String, ByVal key As String, ByVal value As String, ByVal file As String)
        SyncLock iniLock
            Dim lines As New List(Of String)
            If CheckFile(file) Then lines.AddRange(System.IO.File.ReadAllLines(file))
            Dim sectionStart As Integer = -1, insertAt As Integer = -1
            For i As Integer = 0 To lines.Count - 1
                Dim l As String = lines(i).Trim()
                If l.StartsWith("[") And l.EndsWith("]") Then
                    If sectionStart > -1 Then Exit For
                    If String.Equals(l.Substring(1, l.Length - 2).Trim(), section, StringComparison.OrdinalIgnoreCase) Then
                        sectionStart = i
                        insertAt = i + 1
                    End If
                ElseIf sectionStart > -1 And Len(l) > 0 Then
                    If InStr(l, "=") > 0 AndAlso String.Equals(l.Substring(0, InStr(l, "=") - 1).Trim(), key, StringComparison.OrdinalIgnoreCase) Then
                        lines(i) = key & "=" & value
                        System.IO.File.WriteAllLines(file, lines)
                        Exit Sub
                    End If
                    insertAt = i + 1
                End If
            Next
            If sectionStart = -1 Then
                lines.Add("[" & section & "]")
                insertAt = lines.Count
            End If
            lines.Insert(insertAt, key & "=" & value)
            System.IO.File.WriteAllLines(file, lines)
        End SyncLock
    End Sub

#End Region

#Region "Settings"

    ''' <summary>
    ''' The per-user folder of the settings and lists, made when missing.
    ''' </summary>
    Public ReadOnly Property appSettsFolder As String
        Get
            Dim folder As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\" & softwareTitle
            If Not CheckFolder(folder) Then Directory.CreateDirectory(folder)
            Return folder
        End Get
    End Property

    Public Function getSet(ByVal section As String, ByVal key As String) As String
        Return ReadINI(section, key, appSettsFolder & "\settings.ini", "")
    End Function

    Public Sub saveSet(ByVal section As String, ByVal key As String, ByVal value As String)
        WriteINI(section, key, value, appSettsFolder & "\settings.ini")
    End Sub

    ''' <summary>
    ''' Values of general.ini, shipped beside the program, in the section named by the code name.
    ''' </summary>
    Public Function ReadGeneralINI(ByVal codeName As String, ByVal key As String) As String
        Return ReadINI(codeName, key, Application.StartupPath & "\general.ini", "")
    End Function

    ''' <summary>
    ''' Addresses of general.ini: "site" is read from the key URL-SITE.
    ''' </summary>
    Public Function getURL(ByVal codeName As String, ByVal key As String) As String
        Return ReadGeneralINI(codeName, "URL-" & UCase(key))
    End Function

#End Region

#Region "Translations"

    ''' <summary>
    ''' The LANGUAGE setting, "" when unset.
    ''' </summary>
    Public Function getLanguage() As String
        Return getSet("SETTINGS", "LANGUAGE")
    End Function

    ''' <summary>
    ''' Text id of Languages\&lt;language&gt;.ini, English when the language or the id is missing.
    ''' </summary>
    Public Function getTranslation(ByVal id As String) As String
        Dim lang As String = getLanguage()
        Dim s As String = ""
        If Len(lang) > 0 Then s = ReadINI("TRANSLATION", id, Application.StartupPath & "\Languages\" & lang & ".ini", "")
        If Len(s) = 0 Then s = ReadINI("TRANSLATION", id, Application.StartupPath & "\Languages\en.ini", "")
        Return s
    End Function

    ''' <summary>
    ''' The title of item itemID of a plugin through &lt;language&gt;-items.ini, the English title
    ''' where it has none.
    ''' </summary>
    Public Function getItemTranslation(ByVal pluginFile As String, ByVal itemID As Integer, ByVal language As String) As String
        Dim engTitle As String = ReadINI("ITEM" & itemID, "ENG-TITLE", Application.StartupPath & "\Plugins\" & pluginFile, "")
        Dim s As String = ""
        If Len(language) > 0 And Len(engTitle) > 0 Then s = ReadINI("ITEMS", UCase(engTitle), Application.StartupPath & "\Languages\" & language & "-items.ini", "")
        If Len(s) = 0 Then s = engTitle
        Return s
    End Function

    ''' <summary>
    ''' The codes of the shipped languages, comma-separated, e.g. "de,en".
    ''' </summary>
    Public Function supportedLanguages() As String
        Dim codes As New List(Of String)
        For Each f As String In Directory.GetFiles(Application.StartupPath & "\Languages", "*.ini")
            If InStr(Path.GetFileName(f), "-") = 0 Then codes.Add(Path.GetFileNameWithoutExtension(f))
        Next
        codes.Sort()
        Return Join(codes.ToArray(), ",")
    End Function

    ''' <summary>
    ''' Turns a language code into its name ([LANGUAGE] NAME of its file) and a name into its code.
    ''' </summary>
    Public Function langNameConvertor(ByVal codeOrName As String) As String
        For Each code As String In Split(supportedLanguages, ",")
            Dim name As String = ReadINI("LANGUAGE", "NAME", Application.StartupPath & "\Languages\" & code & ".ini", code)
            If String.Equals(code, codeOrName, StringComparison.OrdinalIgnoreCase) Then Return name
            If name = codeOrName Then Return code
        Next
        Return codeOrName
    End Function

#End Region

#Region "Encoding and licence"

    ''' <summary>
    ''' A keyed reversible encoding: each character is XORed with the key, cycling, and written as
    ''' four hex digits.
    ''' </summary>
    Public Function psEncrypt(ByVal text As String, ByVal key As String) As String
        Dim sb As New StringBuilder
        For i As Integer = 0 To Len(text) - 1
            sb.Append((AscW(text(i)) Xor AscW(key(i Mod Len(key)))).ToString("X4"))
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Reverses psEncrypt; anything that is not its output gives "".
    ''' </summary>
    Public Function psDecrypt(ByVal text As String, ByVal key As String) As String
        Dim sb As New StringBuilder
        Try
            If Len(text) Mod 4 <> 0 Then Return ""
            For i As Integer = 0 To Len(text) \ 4 - 1
                sb.Append(ChrW(Convert.ToInt32(text.Substring(i * 4, 4), 16) Xor AscW(key(i Mod Len(key)))))
            Next
        Catch ex As Exception
            Return ""
        End Try
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' This machine's identifier: a hash of its name, user and hardware profile.
    ''' </summary>
    Public ReadOnly Property PCID As String
        Get
            Using md5 As MD5 = MD5.Create()
                Dim h() As Byte = md5.ComputeHash(Encoding.UTF8.GetBytes(Environment.MachineName & "|" & Environment.ProcessorCount & "|" & Environment.OSVersion.Platform))
                Return BitConverter.ToString(h, 0, 8).Replace("-", "")
            End Using
        End Get
    End Property

    ''' <summary>
    ''' True only for a licence that activation stored ([PRO] LICENCE) and whose signature over this
    ''' machine's PCID the issuer's public key verifies.
    ''' </summary>
    Public Function PRO_isItPro() As Boolean
        Dim licence As String = getSet("PRO", "LICENCE")
        If Len(licence) = 0 Then Return False
        Try
            Using rsa As New RSACryptoServiceProvider()
                rsa.FromXmlString(licencePublicKey)
                Return rsa.VerifyData(Encoding.UTF8.GetBytes(PCID), CryptoConfig.MapNameToOID("SHA256"), Convert.FromBase64String(licence))
            End Using
        Catch ex As Exception
            Return False
        End Try
    End Function

#End Region

#Region "Files and helpers"

    ''' <summary>
    ''' Makes a shortcut to workingFolder\exeName with the given arguments through the shell.
    ''' </summary>
    Public Sub createAppShortcut(ByVal linkPath As String, ByVal workingFolder As String, ByVal exeName As String, ByVal arguments As String)
        Try
            Dim shell As Object = CreateObject("WScript.Shell")
            Dim link As Object = shell.CreateShortcut(linkPath)
            link.TargetPath = workingFolder & "\" & exeName
            link.Arguments = arguments
            link.WorkingDirectory = workingFolder
            link.Save()
        Catch ex As Exception
            ehrrRecord("SHORTCUT")
        End Try
    End Sub

    ''' <summary>
    ''' Opens an address or a document with the program the system has for it: the shell on Windows,
    ''' xdg-open elsewhere (Mono's Process.Start opens neither there).
    ''' </summary>
    Public Sub openWithShell(ByVal target As String)
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then
            Process.Start(target)
        Else
            Process.Start("xdg-open", """" & target.Replace("\", "/") & """")
        End If
    End Sub

    Public Function CheckFile(ByVal path As String) As Boolean
        Return System.IO.File.Exists(path)
    End Function

    Public Function CheckFolder(ByVal path As String) As Boolean
        Return Directory.Exists(path)
    End Function

    ''' <summary>
    ''' Whole seconds since 1970-01-01 of the date given.
    ''' </summary>
    Public Function getUnixTime(ByVal d As DateTime) As Long
        Return CLng(Math.Floor((d - New DateTime(1970, 1, 1)).TotalSeconds))
    End Function

    ''' <summary>
    ''' Appends an error code and the time to errors.log in the settings folder.
    ''' </summary>
    Public Sub ehrrRecord(ByVal code As String)
        Try
            SyncLock iniLock
                System.IO.File.AppendAllText(appSettsFolder & "\errors.log", Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & code & vbCrLf)
            End SyncLock
        Catch ex As Exception
        End Try
    End Sub

    Public Sub copyBinaryFileUsingMemory(ByVal source As String, ByVal target As String)
        System.IO.File.WriteAllBytes(target, System.IO.File.ReadAllBytes(source))
    End Sub

    Public Function CntrlExistsIn(ByVal name As String, ByVal container As Control) As Boolean
        Return container.Controls.ContainsKey(name)
    End Function

#End Region

End Module
