Imports System.Collections.Concurrent
Imports System.IO
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Helpers of the tests: one UI thread for every form (the task tracker's timer lives on it), a
''' message pump, private members, a clean settings folder and plugin files made for a test.
''' </summary>
Public Module TestHelpers

    Private ReadOnly work As New BlockingCollection(Of Action)
    Private uiThread As Thread

    ''' <summary>
    ''' Runs the test body on the UI thread and passes on its failure.
    ''' </summary>
    Public Sub OnUi(ByVal body As Action)
        If uiThread Is Nothing Then
            uiThread = New Thread(Sub()
                                      For Each a As Action In work.GetConsumingEnumerable()
                                          a()
                                      Next
                                  End Sub)
            uiThread.SetApartmentState(ApartmentState.STA)
            uiThread.IsBackground = True
            uiThread.Start()
        End If
        Dim failure As Exception = Nothing
        Using finished As New ManualResetEventSlim()
            work.Add(Sub()
                         Try
                             body()
                         Catch ex As Exception
                             failure = ex
                         End Try
                         finished.Set()
                     End Sub)
            finished.Wait()
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>
    ''' Pumps messages until the condition holds or the time is up; returns the condition.
    ''' </summary>
    Public Function Pump(ByVal condition As Func(Of Boolean), Optional ByVal milliseconds As Integer = 15000) As Boolean
        Dim until As DateTime = Now.AddMilliseconds(milliseconds)
        While Not condition() And Now < until
            Application.DoEvents()
            Thread.Sleep(10)
        End While
        Return condition()
    End Function

    Public Sub PumpFor(ByVal milliseconds As Integer)
        Pump(Function() False, milliseconds)
    End Sub

    ''' <summary>
    ''' Calls a private member, e.g. an event handler, as the form itself would.
    ''' </summary>
    Public Function CallPrivate(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Dim m As MethodInfo = target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        Try
            Return m.Invoke(target, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    Public Function GetPrivate(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(target)
    End Function

    ''' <summary>
    ''' Answers the message boxes that open while it runs and keeps their texts; input boxes get
    ''' the given inputs in turn.
    ''' </summary>
    Public Class DialogAnswerer
        Implements IDisposable
        Public ReadOnly Texts As New List(Of String)
        Private WithEvents watcher As New System.Windows.Forms.Timer With {.Interval = 50, .Enabled = True}
        Private ReadOnly answer As DialogResult
        Private ReadOnly inputs As New Queue(Of String)

        Public Sub New(ByVal answer As DialogResult, ParamArray inputs() As String)
            Me.answer = answer
            For Each i As String In inputs
                Me.inputs.Enqueue(i)
            Next
        End Sub

        Private Sub watcher_Tick(sender As Object, e As EventArgs) Handles watcher.Tick
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                If f.GetType().Name = "MessageBoxForm" Then
                    Texts.Add(f.Text & ": " & GetPrivate(f, "msgbox_text"))
                    f.DialogResult = answer
                ElseIf f.GetType() Is GetType(Form) AndAlso f.Visible Then
                    Texts.Add(f.Text)
                    f.Controls.OfType(Of TextBox).First().Text = inputs.Dequeue()
                    f.DialogResult = DialogResult.OK
                End If
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            watcher.Dispose()
        End Sub
    End Class

    Public ReadOnly Property PluginsFolder As String
        Get
            Return Application.StartupPath & "/Plugins"
        End Get
    End Property

    ''' <summary>
    ''' Starts a test from nothing: no settings, no lists, no test plugins, no test registry keys.
    ''' </summary>
    Public Sub Fresh()
        For Each f As String In Directory.GetFiles(appSettsFolder)
            File.Delete(f)
        Next
        For Each f As String In Directory.GetFiles(PluginsFolder, "T_*")
            File.Delete(f)
        Next
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\WipeTest", False)
        Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("Software\Microsoft\Windows\CurrentVersion\Uninstall\T_App", False)
        saveSet("SETTINGS", "LANGUAGE", "en")
    End Sub

    Public Function TempFolder() As String
        Dim d As String = Path.Combine(Path.GetTempPath(), "wipetest-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

    ''' <summary>
    ''' Writes Plugins\name.ini with the given lines and a blank icon beside it.
    ''' </summary>
    Public Sub MakePlugin(ByVal name As String, ParamArray lines() As String)
        File.WriteAllLines(PluginsFolder & "/" & name & ".ini", lines)
        File.Copy(PluginsFolder & "/Notepad++.png", PluginsFolder & "/" & name & ".png", True)
    End Sub

    ''' <summary>
    ''' A plugin of one program that is always installed here, with one item of the given actions (type;param1;param2...).
    ''' </summary>
    Public Sub MakeInstalledPlugin(ByVal name As String, ByVal title As String, ParamArray actions() As String)
        Dim lines As New List(Of String) From {"[GENERAL]", "TITLE=" & title, "VERSION2SHOW=1", "[DETECTION]", "ALWAYS-INSTALLED-ON=" & OsVersion(), "[ITEMS]", "TOTAL-COUNT=1", "[ITEM1]", "ENG-TITLE=Item of " & title, "ACTIONS-COUNT=" & actions.Length}
        For i As Integer = 1 To actions.Length
            Dim p() As String = Split(actions(i - 1), ";")
            lines.Add("ACTION-" & i & "-DO=" & p(0))
            For k As Integer = 1 To p.Length - 1
                lines.Add("ACTION-" & i & "-PARAM" & k & "=" & p(k))
            Next
        Next
        MakePlugin(name, lines.ToArray())
    End Sub

    Public Function OsVersion() As String
        Return Environment.OSVersion.Version.Major & "." & Environment.OSVersion.Version.Minor
    End Function

    ''' <summary>
    ''' Runs a task of the engine to its end and gives its slot.
    ''' </summary>
    Public Function RunItem(ByVal plugin As String, ByVal item As Integer, ByVal doDelete As Boolean, Optional ByVal ok As TextBox = Nothing, Optional ByVal err As TextBox = Nothing) As Integer
        Dim t As New taskEnviroment With {.doDelete = doDelete, .ListBox_OK = ok, .ListBox_ERR = err, .pluginFileName = plugin & ".ini", .pluginItemID = item, .howCloseRunningApps_0ask1close2skip = 2}
        Return processPlugin(t)
    End Function

End Module
