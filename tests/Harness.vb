Imports System.Drawing
Imports System.Windows.Forms
Imports FlowsheetHost
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A window holding a FormFarm whose ControlContext is set as the host sets it: to the block or
''' stream at a path of a test flowsheet, or to the flowsheet itself.
''' </summary>
Public Class FarmWindow
    Implements IDisposable

    Public ReadOnly App As HostApplication
    Public ReadOnly Window As New Form With {.ClientSize = New Size(900, 700)}
    Public ReadOnly Farm As New VALDETOR.FormFarm With {.Dock = DockStyle.Fill}

    Public Sub New(ByVal file As String, Optional ByVal path As String = Nothing)
        App = HostApplication.Load(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, file))
        Window.Controls.Add(Farm)
        Window.Show()
        Dim fs As HostFlowsheet = App.Simulation.Flowsheet
        Farm.ControlContext = If(path Is Nothing, CObj(fs), fs.Blocks.Concat(fs.Streams).First(Function(m) m.GetPath = path))
        Application.DoEvents()
    End Sub

    ''' <summary>The page of type T that FormFarm created.</summary>
    Public Function Page(Of T As Control)() As T
        Return Farm.Controls.OfType(Of T)().First()
    End Function

    Public Function Var(ByVal path As String) As HostVariable
        Return App.Simulation.Flowsheet.Resolve(path)
    End Function

    ''' <summary>Opens a block (list 0) or stream (list 1) from the flowsheet page, as the user picks it.</summary>
    Public Sub OpenFromChooser(ByVal list As Short, ByVal name As String)
        Farm.cboBlock(list).SelectedIndex = Farm.cboBlock(list).Items.IndexOf(name)
        Farm.cmdBlock(list).PerformClick()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Window.Dispose()
    End Sub
End Class

''' <summary>What the user does to a page: keys, mouse and answers to the dialogs it opens.</summary>
Public Module UserActions

    ''' <summary>
    ''' Runs the action while a timer hands each modal dialog it opens to answer, which closes the
    ''' dialog and tells what it said; returns those texts.
    ''' </summary>
    Public Function Answering(ByVal action As Action, ByVal answer As Func(Of Form, String)) As List(Of String)
        Dim texts As New List(Of String)
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If f.Modal Then texts.Add(answer(f))
                                   Next
                               End Sub
            t.Start()
            action()
            Application.DoEvents()
        End Using
        Return texts
    End Function

    ''' <summary>Runs the action, answers each message box it opens and returns their texts.</summary>
    Public Function Dialogs(ByVal action As Action, Optional ByVal answer As DialogResult = DialogResult.OK) As List(Of String)
        Return Answering(action, Function(f) AnswerMessageBox(f, answer))
    End Function

    ''' <summary>Closes the message box (or other dialog) with the answer; returns its text (the other dialog's title).</summary>
    Public Function AnswerMessageBox(ByVal f As Form, ByVal answer As DialogResult) As String
        Dim field = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim text As String = If(field Is Nothing, f.Text, CStr(field.GetValue(f)))
        f.DialogResult = answer
        Return text
    End Function

    ''' <summary>Raises an event of a control or timer through its protected On... method, as the user's key or mouse would.</summary>
    Public Sub Raise(ByVal target As Object, ByVal onMethod As String, ByVal e As EventArgs)
        target.GetType().GetMethod(onMethod, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(target, {e})
    End Sub

    ''' <summary>Types the text into the box and presses Enter; returns the texts of the message boxes that this shows.</summary>
    Public Function TypeIn(ByVal box As TextBox, ByVal text As String) As List(Of String)
        Return Dialogs(Sub()
                           box.Text = text
                           Raise(box, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                       End Sub)
    End Function

    ''' <summary>Lets the window handle its events, its timers' too, until the condition holds (5 seconds at the most).</summary>
    Public Sub WaitUntil(ByVal condition As Func(Of Boolean))
        Dim until As Date = Now.AddSeconds(5)
        Do While Not condition() AndAlso Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

End Module
