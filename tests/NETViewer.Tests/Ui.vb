Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's forms on one thread, as the program does (its default form instances
''' belong to a thread), and answers the modal dialogs they open.
''' </summary>
Module Ui
    Private ReadOnly Jobs As New BlockingCollection(Of Action)
    Private ReadOnly Worker As Thread = StartWorker()

    ''' <summary>What the message boxes and other dialogs showed, in order.</summary>
    Public ReadOnly Shown As New List(Of String)
    ''' <summary>The paths the next file dialogs are answered with; with none, a dialog is cancelled.</summary>
    Public ReadOnly Answers As New Queue(Of String)

    Private Function StartWorker() As Thread
        Dim t As New Thread(
            Sub()
                Dim answering As New System.Windows.Forms.Timer With {.Interval = 100}
                AddHandler answering.Tick, AddressOf Answer
                answering.Start()
                For Each job As Action In Jobs.GetConsumingEnumerable()
                    job()
                Next
            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    Private Sub Answer(sender As Object, e As EventArgs)
        For Each dialog As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToArray()
            Dim message As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Dim fileName As Control = All(dialog).FirstOrDefault(Function(c) TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle <> ComboBoxStyle.DropDownList)
            If message IsNot Nothing Then
                Shown.Add(CStr(message.GetValue(dialog)))
                dialog.DialogResult = DialogResult.OK
            ElseIf fileName IsNot Nothing And Answers.Count > 0 Then
                Shown.Add(dialog.Text)
                fileName.Text = Answers.Dequeue()
                All(dialog).OfType(Of Button).First(Function(b) b.Text = "Open" Or b.Text = "Save").PerformClick()
            Else
                Shown.Add(dialog.Text)
                dialog.DialogResult = DialogResult.Cancel
            End If
        Next
    End Sub

    Private Function All(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(All(c)))
    End Function

    ''' <summary>Runs the job on the forms' thread and lets the forms catch up.</summary>
    Public Sub Run(job As Action)
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim()
            Jobs.Add(Sub()
                         Try
                             job()
                             Application.DoEvents()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.ToString())
    End Sub

    ''' <summary>Clicks a button or menu item as a user would, hidden ones too.</summary>
    Public Sub Click(target As Object)
        target.GetType().GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    ''' <summary>A left-button drag on a control from one point to another.</summary>
    Public Sub Drag(target As Control, a As Point, b As Point)
        Dim send = Sub(name As String, p As Point) target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {New MouseEventArgs(MouseButtons.Left, 1, p.X, p.Y, 0)})
        send("OnMouseDown", a)
        send("OnMouseMove", New Point((a.X + b.X) \ 2, (a.Y + b.Y) \ 2))
        send("OnMouseUp", b)
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Starts the program's main window afresh, as the program does, with a new personal data
    ''' folder holding the given settings lines, installed in the folder that holds NETViewer.exe.
    ''' </summary>
    Public Function StartProgram(ParamArray settings() As String) As NET_Viewer.Form1
        Dim form As NET_Viewer.Form1 = Nothing
        NET_Viewer.Module_Variables.strPersonalDataFolder = IO.Path.Combine(IO.Path.GetTempPath(), "NETViewer.Tests", Guid.NewGuid().ToString())
        NET_Viewer.Module_Variables.strSoftwareFolder = IO.Path.GetDirectoryName(New Uri(GetType(NET_Viewer.Form1).Assembly.CodeBase).LocalPath)
        IO.Directory.CreateDirectory(NET_Viewer.Module_Variables.strPersonalDataFolder)
        If settings.Length > 0 Then IO.File.WriteAllLines(NET_Viewer.Module_Variables.strPersonalDataFolder & "/NETV_0_ERROR.jpg", settings)
        Run(Sub()
                NET_Viewer.My.MyProject.Forms.Form1 = Nothing
                form = NET_Viewer.My.MyProject.Forms.Form1
                form.Show()
            End Sub)
        Return form
    End Function

    ''' <summary>A file in a new temporary folder.</summary>
    Public Function TempFile(name As String) As String
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "NETViewer.Tests", Guid.NewGuid().ToString())
        IO.Directory.CreateDirectory(folder)
        Return IO.Path.Combine(folder, name)
    End Function
End Module
