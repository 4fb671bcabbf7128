Imports System.Collections.Concurrent
Imports System.Linq
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports TQPortableNET

''' <summary>
''' What the tests share. Every test body runs on one thread of its own, so that the program's
''' default frmMain (one per thread) is the same form in every test; a timer answers the message
''' and input boxes the program opens meanwhile and keeps their texts. The program's startup folder
''' is the tests' own folder, where the stand-in installs are made.
''' </summary>
Public Module Ui

    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private ReadOnly Worker As Thread = StartWorker()

    ''' <summary>The texts of the message boxes answered, in order.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>The replies the next input boxes get; an input box with none is cancelled.</summary>
    Public ReadOnly Answers As New Queue(Of String)

    Public ReadOnly Property Folder As String
        Get
            Return Application.StartupPath
        End Get
    End Property

    ''' <summary>The program's own main form, as My.MyApplication opens it.</summary>
    Public ReadOnly Property Window As frmMain
        Get
            Return Global.TQPortableNET.My.MyProject.Forms.frmMain
        End Get
    End Property

    Private Function StartWorker() As Thread
        Dim Thread As New Thread(Sub()
                                     For Each Item As Action In Work.GetConsumingEnumerable()
                                         Item()
                                     Next
                                 End Sub)
        Thread.IsBackground = True
        Thread.SetApartmentState(ApartmentState.STA)
        Thread.Start()
        Return Thread
    End Function

    Public Sub Run(ByVal Body As Action)
        Dim Failure As ExceptionDispatchInfo = Nothing
        Using Done As New ManualResetEventSlim
            Work.Add(Sub()
                         Dim Closer As New System.Windows.Forms.Timer With {.Interval = 50}
                         AddHandler Closer.Tick, AddressOf Answer
                         Messages.Clear()
                         Answers.Clear()
                         Closer.Start()
                         Try
                             Body()
                         Catch ex As Exception
                             Failure = ExceptionDispatchInfo.Capture(ex)
                         Finally
                             Closer.Dispose()
                             Done.Set()
                         End Try
                     End Sub)
            Done.Wait()
        End Using
        If Failure IsNot Nothing Then Failure.Throw()
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each Dialog As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If Not Dialog.Modal Then Continue For
            Dim Text As FieldInfo = Dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If Text IsNot Nothing Then
                Messages.Add(CStr(Text.GetValue(Dialog)))
                Dialog.DialogResult = DialogResult.Yes
            ElseIf Answers.Count > 0 Then
                Dialog.Controls.OfType(Of TextBox)().First().Text = Answers.Dequeue()
                Dialog.DialogResult = DialogResult.OK
            Else
                Dialog.DialogResult = DialogResult.Cancel
            End If
        Next
    End Sub

    ''' <summary>A fresh stand-in install of the version in the tests' folder, no backups yet.</summary>
    Public Sub Install(ByVal Version As String)
        For Each Name As String In {"Game.dll", "Engine.dll", "Titan Quest.exe", "Tqit.exe", "ArchiveTool.exe", "game.dll", "engine.dll", "game.bak", "engine.bak", "Titan Quest.bak", "Tqit.bak"}
            File.Delete(Path.Combine(Folder, Name))
        Next
        StandInInstall.Make(Folder, Version)
    End Sub

    ''' <summary>Selects the version as a user would; the form refreshes when it changes.</summary>
    Public Sub Choose(ByVal Version As String)
        Window.cboVersion.Text = Version
        Refresh()
    End Sub

    Public Sub Refresh()
        Raise(Window.tmrRefresh, "OnTick", EventArgs.Empty)
    End Sub

    ''' <summary>The bytes at a 1-based offset of a file in the folder, as hex.</summary>
    Public Function Bytes(ByVal Name As String, ByVal Offset As Integer, ByVal Count As Integer) As String
        Dim Data() As Byte = File.ReadAllBytes(Path.Combine(Folder, Name))
        Return BitConverter.ToString(Data, Offset - 1, Count).Replace("-", "")
    End Function

    Public Sub Put(ByVal Name As String, ByVal Offset As Integer, ByVal Hex As String)
        Using Stream As New FileStream(Path.Combine(Folder, Name), FileMode.Open)
            Stream.Position = Offset - 1
            For i As Integer = 0 To Hex.Length - 1 Step 2
                Stream.WriteByte(Convert.ToByte(Hex.Substring(i, 2), 16))
            Next
        End Using
    End Sub

    ''' <summary>A user's click on a box: it toggles, then its MouseUp handler runs.</summary>
    Public Sub Tick(ByVal Box As CheckBox)
        Box.Checked = Not Box.Checked
        Raise(Box, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
    End Sub

    Public Sub Click(ByVal Item As Control)
        Raise(Item, "OnClick", EventArgs.Empty)
    End Sub

    Private Sub Raise(ByVal Item As Object, ByVal Method As String, ByVal e As EventArgs)
        Item.GetType().GetMethod(Method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Item, {e})
    End Sub

End Module
