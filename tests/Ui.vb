' Test helpers: start the program from a fresh data folder, answer its modal dialogs and record
' the text of every message box it shows.
Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Ui
    Implements IDisposable

    Public ReadOnly Texts As New List(Of String)
    ''' <summary>Called once with the next other modal dialog the program opens (file dialogs, sub forms).</summary>
    Public OnDialog As Action(Of Form)
    ''' <summary>Answers for the next message boxes, in turn; OK once it is empty.</summary>
    Public ReadOnly Answers As Queue(Of DialogResult)
    Private ReadOnly timer As New Timer With {.Interval = 20}
    Private ReadOnly seen As New HashSet(Of Form)

    ''' <summary>Answers message boxes in turn with the given results, then with OK.</summary>
    Public Sub New(ParamArray answers() As DialogResult)
        Me.Answers = New Queue(Of DialogResult)(answers)
        AddHandler timer.Tick, AddressOf Tick
        timer.Start()
    End Sub

    Private Sub Tick(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Texts.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
            ElseIf f.Modal AndAlso OnDialog IsNot Nothing AndAlso seen.Add(f) Then
                Dim d = OnDialog
                OnDialog = Nothing
                ' Run from the dialog's message loop, so that this timer goes on answering the
                ' dialogs that the action opens in turn.
                f.BeginInvoke(Sub()
                                  Try
                                      d(f)
                                  Catch ex As Exception
                                      ' A failed check closes the dialog; Run reports it.
                                      If Failure Is Nothing Then Failure = ex
                                      f.Close()
                                  End Try
                              End Sub)
            End If
        Next
    End Sub

    ''' <summary>The text of the last message box, or "" when none was shown.</summary>
    Public ReadOnly Property Last As String
        Get
            Return If(Texts.Count > 0, Texts(Texts.Count - 1), "")
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Stop()
        timer.Dispose()
    End Sub

    ''' <summary>Runs a private event handler or method of the program, as its control would.</summary>
    ''' <summary>The first failure inside a dialog's action, rethrown by Run.</summary>
    Private Shared Failure As Exception

    Public Shared Function Run(target As Object, name As String, ParamArray args() As Object) As Object
        Dim t As Type = If(TypeOf target Is Type, DirectCast(target, Type), target.GetType())
        Dim m = t.GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.Static)
        If args.Length = 0 AndAlso m.GetParameters().Length = 2 Then args = {Nothing, EventArgs.Empty}
        Try
            Return m.Invoke(If(TypeOf target Is Type, Nothing, target), args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        Finally
            If Failure IsNot Nothing Then
                Dim ex = Failure
                Failure = Nothing
                Throw New Exception("in a dialog: " & ex.Message, ex)
            End If
        End Try
    End Function

    ''' <summary>
    ''' Starts the program's main form (its default instance, which the modules use) in a new
    ''' folder holding copies of the shipped data files, as the program starts from its own folder.
    ''' </summary>
    Public Shared Function Start(Optional ByVal ui As Ui = Nothing, Optional ByVal sameFolder As Boolean = False) As mainapp
        If Not sameFolder Then
            Dim dir = Path.Combine(Path.GetTempPath(), "kiri" & Guid.NewGuid().ToString("N"))
            Directory.CreateDirectory(dir)
            For Each f In Directory.GetFiles(AppDomain.CurrentDomain.BaseDirectory)
                If {".txt", ".mst", ".ini", ".pfd", ".ksd"}.Contains(Path.GetExtension(f)) Then File.Copy(f, Path.Combine(dir, Path.GetFileName(f)))
            Next
            Directory.SetCurrentDirectory(dir)
        End If
        Stop_()
        Dim own = ui Is Nothing
        If own Then ui = New Ui()
        Dim m = WindowsApplication1.My.MyProject.Forms.mainapp
        m.Show()
        If own Then ui.Dispose()
        Return m
    End Function

    ''' <summary>Closes the main form as the 終了 menu does, without asking.</summary>
    Public Shared Sub Stop_()
        If WindowsApplication1.My.MyProject.Forms.m_mainapp IsNot Nothing Then
            WindowsApplication1.My.MyProject.Forms.mainapp.Dispose()
            WindowsApplication1.My.MyProject.Forms.mainapp = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Runs an action that opens a print preview, and returns the pages it shows (in hundredths
    ''' of an inch).
    ''' </summary>
    Public Function Preview(action As Action) As List(Of Drawing.Bitmap)
        Dim pages As New List(Of Drawing.Bitmap)
        OnDialog = Sub(dlg As Form)
                       Dim c = DirectCast(dlg, PrintPreviewDialog).PrintPreviewControl
                       Dim f = GetType(PrintPreviewControl).GetField("page_infos", BindingFlags.NonPublic Or BindingFlags.Instance)
                       For i = 1 To 100
                           If f.GetValue(c) IsNot Nothing Then Exit For
                           Application.DoEvents()
                           Threading.Thread.Sleep(10)
                       Next
                       pages.AddRange(CType(f.GetValue(c), Drawing.Printing.PreviewPageInfo()).Select(Function(p) New Drawing.Bitmap(p.Image)))
                       dlg.Close()
                   End Sub
        action()
        Return pages
    End Function

    ''' <summary>Answers the next file dialog with these files of the program's folder.</summary>
    Public Sub AnswerFiles(ParamArray names() As String)
        OnDialog = Sub(f As Form)
                       ' Full paths: Mono's dialog opens in the folder it last showed.
                       Dim box = f.Controls.OfType(Of ComboBox)().First(Function(c) Not c.Text.Contains("(*"))
                       box.Text = If(names.Length = 1, DataPath(names(0)), String.Join(" ", names.Select(Function(n) """" & DataPath(n) & """")))
                       f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
                   End Sub
    End Sub

    ''' <summary>Types a value into a grid cell and leaves it, as a user does.</summary>
    Public Shared Sub Type(g As DataGridView, row As Integer, col As String, text As String)
        g.CurrentCell = g.Rows(row).Cells(col)
        ' The grid is painted before a user types, which the program's handlers count on.
        g.Refresh()
        g.BeginEdit(True)
        g.EditingControl.Text = text
        g.CurrentCell = g.Rows(row).Cells(If(g.Columns(col).Index = 0, 1, 0))
    End Sub

    ''' <summary>Presses Enter in a text box of a form that handles its keys.</summary>
    Public Shared Sub Enter(handler As Object, box As TextBox, text As String)
        box.Text = text
        Run(handler, "AllControl_Text", box, New KeyPressEventArgs(ControlChars.Cr))
    End Sub

    ''' <summary>A file in the program's current folder.</summary>
    Public Shared Function DataPath(name As String) As String
        Return Path.Combine(Directory.GetCurrentDirectory(), name)
    End Function
End Class

''' <summary>Starts the program in a fresh data folder for each test, and ends it after.</summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected ReadOnly u As New Ui()
    Protected m As mainapp

    Protected Sub New()
        m = Ui.Start(u)
        u.Texts.Clear()
    End Sub

    ''' <summary>Loads the sample file's three lines (categories 1 and 2) as 読込 does.</summary>
    Protected Sub LoadSample()
        DataF_RedSet(Ui.DataPath("sample.ksd"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        u.Dispose()
        Ui.Stop_()
    End Sub
End Class
