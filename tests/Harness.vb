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

    ''' <summary>Runs the action, answers each message box it opens and returns their texts.</summary>
    Public Function Dialogs(ByVal action As Action, Optional ByVal answer As DialogResult = DialogResult.OK) As List(Of String)
        Dim texts As New List(Of String)
        Using t As New Timer With {.Interval = 50}
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                       If f IsNot Window AndAlso f.Modal Then
                                           Dim field = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                           texts.Add(If(field Is Nothing, f.Text, CStr(field.GetValue(f))))
                                           f.DialogResult = answer
                                       End If
                                   Next
                               End Sub
            t.Start()
            action()
            Application.DoEvents()
        End Using
        Return texts
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Window.Dispose()
    End Sub
End Class
