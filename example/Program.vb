' Does the flowsheet host's part: reads a flowsheet file, opens a window that holds a FormFarm and
' sets its ControlContext to the block or stream named on the command line, or to the flowsheet.
' Usage: Host.exe <flowsheet file> [block or stream]
Imports System.Drawing
Imports System.Windows.Forms
Imports FlowsheetHost

Module Program

    <STAThread>
    Sub Main(ByVal args() As String)
        Dim app As HostApplication = HostApplication.Load(args(0))
        Dim fs As HostFlowsheet = app.Simulation.Flowsheet
        Dim context As Object = fs
        If args.Length > 1 Then
            context = fs.Blocks.Concat(fs.Streams).FirstOrDefault(Function(m) String.Equals(m.GetPath, args(1), StringComparison.OrdinalIgnoreCase))
            If context Is Nothing Then
                Console.Error.WriteLine("No block or stream named " & args(1))
                Environment.Exit(1)
            End If
        End If

        Dim window As New Form With {.Text = "Configure Form", .ClientSize = New Size(900, 700)}
        Dim farm As New VALDETOR.FormFarm With {.Dock = DockStyle.Fill}
        window.Controls.Add(farm)
        AddHandler window.Shown, Sub() farm.ControlContext = context
        Application.Run(window)
    End Sub

End Module
