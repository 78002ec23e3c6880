' Stand-in for net1.exe, the maker's licence, update and subscription module, which can't be had.
' It tells what it was asked and its answer (on the console, in net1.log beside it and in a
' message box) and ends. Activation always refuses and stores no licence; no update is found.
Imports System.IO

Module Net1

    Sub Main(ByVal args() As String)
        Dim asked As String = ""
        If args.Length > 0 Then asked = args(0)
        Dim answer As String
        Select Case asked
            Case "activate"
                answer = "Activation refused: this stand-in issues no licence."
            Case "updates"
                answer = "No update found."
            Case "subscribe"
                answer = "Subscribe to the news of Wipe on its website."
            Case "proreminder"
                answer = "Wipe PRO adds custom items, the close list, auto-clean on close, delete methods, file renaming and SDelete."
            Case Else
                answer = "Unknown request."
        End Select
        Dim line As String = "net1 " & asked & ": " & answer
        Console.WriteLine(line)
        ' Wipe starts it as StartupPath\net1.exe; under Mono its folder is read with / only.
        Dim folder As String = Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly().Location.Replace("\", "/"))
        File.AppendAllText(Path.Combine(folder, "net1.log"), line & Environment.NewLine)
        MessageBox.Show(answer, "net1 " & asked)
    End Sub

End Module
