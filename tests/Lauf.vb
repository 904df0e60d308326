<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' One start of the program as a user makes it: a fresh working folder that holds the program, so
''' that My.Application.Info points there as it does for the started exe, and the folder of drive E;
''' and a timer that records and closes every message box, as a user clicking OK would.
''' </summary>
Public Class Lauf
    Implements IDisposable

    ''' <summary>The size of a finished test file, which the start keeps.</summary>
    Public Const Testdatei As Long = 134217728

    ' The program writes its markers beside its folder (a path with backslashes is one literal file
    ' name here), so the folder gets a parent of its own that is removed at the end.
    Private ReadOnly basis As String = Path.Combine(Path.GetTempPath(), "usbgm-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Ordner As String = Path.Combine(basis, "programm")
    Public ReadOnly Meldungen As New List(Of String)
    ''' <summary>False leaves the boxes open, as no one is there to click in an unattended run.</summary>
    Public Schliessen As Boolean = True
    Private ReadOnly gesehen As New List(Of Form)
    Public Form As Form1
    Private ReadOnly alterOrdner As String = Environment.CurrentDirectory
    Private WithEvents schliesser As New Timer With {.Interval = 100}

    Public Sub New(Optional testdateiLaenge As Long = 0)
        Directory.CreateDirectory(Ordner)
        Dim exe As String = Path.Combine(Ordner, "USB-GeschwindigkeitMesser.exe")
        File.Copy(GetType(Form1).Assembly.Location, exe)
        Dim app As Object = USB_GeschwindigkeitMesser.My.MyProject.Application
        GetType(ApplicationServices.ApplicationBase).GetField("m_AssemblyInfo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .SetValue(app, New ApplicationServices.AssemblyInfo(Reflection.Assembly.LoadFile(exe)))
        Environment.CurrentDirectory = Ordner
        Directory.CreateDirectory("E:\")
        If testdateiLaenge > 0 Then
            Using s As New FileStream("1.txt", FileMode.Create)
                s.SetLength(testdateiLaenge)
            End Using
        End If
        schliesser.Start()
    End Sub

    ''' <summary>Creates Form1 and shows it, which runs Form1_Load and laden.</summary>
    Public Function Starten() As Form1
        Form = New Form1()
        Form.Show()
        Return Form
    End Function

    ''' <summary>Runs the message loop until the condition holds; False after the time limit.</summary>
    Public Function Warten(bedingung As Func(Of Boolean), Optional sekunden As Integer = 60) As Boolean
        Dim ende As Date = Now.AddSeconds(sekunden)
        While Not bedingung()
            If Now > ende Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Return True
    End Function

    ''' <summary>A click on a link, as the mouse gives it.</summary>
    Public Sub Klicken(link As LinkLabel)
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
    End Sub

    Private Sub schliesser_Tick(sender As Object, e As EventArgs) Handles schliesser.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If f.GetType().Name = "MessageBoxForm" AndAlso Not gesehen.Contains(f) Then
                gesehen.Add(f)
                Meldungen.Add(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
                If Schliessen Then f.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        schliesser.Stop()
        If Form IsNot Nothing AndAlso Not Form.IsDisposed Then Form.Close()
        Environment.CurrentDirectory = alterOrdner
        Directory.Delete(basis, True)
    End Sub
End Class
