Imports System.Reflection
Imports ZalroTra

''' <summary>
''' The program as its start joins it, for the tests that run its jobs: MyApplication's start-up
''' housekeeping under the test host's own HOME (obj/home, from the run settings), data sets that the
''' meter stand-in recorded placed in PcData as a download leaves them, and the main form shown with
''' its welcome menu answered. Modal dialogs the jobs open are answered by the handlers given to
''' Answer; message boxes are closed and their texts kept in Messages.
''' </summary>
Public NotInheritable Class ProgramRun

    Public Const Serial As String = "23010001"
    Public Shared ReadOnly Messages As New List(Of String)
    Private Shared ReadOnly Answers As New List(Of Func(Of Form, Boolean))
    Private Shared WithEvents Watch As New Timer With {.Interval = 150}
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>The program's data folder, as Frm_FSDMMAIN names it under Documents.</summary>
    Public Shared ReadOnly Property DataRoot As String
        Get
            Return IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "PowerLogger", "PQ6315")
        End Get
    End Property

    ''' <summary>Runs MyApplication_Startup: folders made, shipped *.def copied to Conf\*.ini, data sets in PcData filed by serial.</summary>
    Public Shared Sub StartUp()
        Dim app As New Global.ZalroTra.My.MyApplication
        app.GetType.GetMethod("MyApplication_Startup", Flags).Invoke(app, {Nothing, Nothing})
    End Sub

    ''' <summary>The main form, shown once (Load reads the settings and looks for meters; the welcome menu is cancelled), with no hidden dialog of a closed viewer left open.</summary>
    Public Shared Function Main() As Frm_FSDMMAIN
        Dim form = Global.ZalroTra.My.MyProject.Forms.Frm_FSDMMAIN
        If Not form.Visible Then
            StartUp()
            Answer(Function(f) If(TypeOf f Is Frm_FSALWLCM, Click(f, "Btn_Cancel"), False))
            form.Show()
            Pump(Function() Not Frm_FSALWLCMOpen(), 30)
        End If
        ' Hidden dialogs of viewers that earlier tests closed are done with: the main window refuses some jobs while another window is open.
        For Each other In Application.OpenForms.Cast(Of Form).Where(Function(f) Not f.Visible AndAlso f.Owner IsNot Nothing AndAlso f.Owner.IsDisposed).ToArray
            other.Dispose()
        Next
        Return form
    End Function

    Private Shared Function Frm_FSALWLCMOpen() As Boolean
        Return Application.OpenForms.OfType(Of Frm_FSALWLCM).Any(Function(f) f.Visible)
    End Function

    ''' <summary>Records a data set of the given length with the meter stand-in and files it under PcData\serial\; returns its folder.</summary>
    Public Shared Function RecordDataSet(span As TimeSpan) As String
        Dim media = IO.Path.Combine(IO.Path.GetTempPath(), "meter-" & Guid.NewGuid.ToString("N"))
        Dim meter As New MeterStandIn.Meter("PQ6315", Serial, media)
        MeterStandIn.Recording.RecordPast(meter, span, IO.Path.Combine(media, "MEM"))
        Dim recorded = IO.Directory.GetDirectories(IO.Path.Combine(media, "MEM"))(0)
        Dim target = IO.Path.Combine(DataRoot, "PcData", Serial, Guid.NewGuid.ToString("N").Substring(0, 8))
        IO.Directory.CreateDirectory(target)
        For Each file In IO.Directory.GetFiles(recorded)
            IO.File.Copy(file, IO.Path.Combine(target, IO.Path.GetFileName(file)))
        Next
        IO.Directory.Delete(media, True)
        Return target
    End Function

    ''' <summary>The next modal form for which the handler returns True is answered by it.</summary>
    Public Shared Sub Answer(handler As Func(Of Form, Boolean))
        Answers.Add(handler)
        Watch.Start()
    End Sub

    ''' <summary>Clicks a button of a form by its field name.</summary>
    Public Shared Function Click(form As Form, button As String) As Boolean
        CType(Field(form, button), Button).PerformClick()
        Return True
    End Function

    ''' <summary>A private field (a control of a designer) of an object.</summary>
    Public Shared Function Field(owner As Object, name As String) As Object
        Dim type = owner.GetType
        Do
            Dim f = type.GetField("_" & name, Flags)
            If f Is Nothing Then f = type.GetField(name, Flags)
            If f IsNot Nothing Then Return f.GetValue(owner)
            type = type.BaseType
        Loop While type IsNot Nothing
        Throw New MissingFieldException(owner.GetType.Name, name)
    End Function

    ''' <summary>Calls a private method of an object.</summary>
    Public Shared Function Run(owner As Object, name As String, ParamArray args As Object()) As Object
        Return owner.GetType.GetMethods(Flags).First(Function(m) m.Name = name AndAlso m.GetParameters.Length = args.Length).Invoke(owner, args)
    End Function

    ''' <summary>Pixel rows of a control's client area that its parents leave on the screen.</summary>
    Public Shared Function VisibleHeight(control As Control) As Integer
        Dim shown = control.RectangleToScreen(control.ClientRectangle)
        Dim parent = control.Parent
        Do While parent IsNot Nothing
            shown.Intersect(parent.RectangleToScreen(parent.ClientRectangle))
            parent = parent.Parent
        Loop
        Return shown.Height
    End Function

    ''' <summary>Handles window messages until the condition holds or the time is up.</summary>
    Public Shared Function Pump(condition As Func(Of Boolean), seconds As Integer) As Boolean
        Dim deadline = DateTime.Now.AddSeconds(seconds)
        Do Until condition()
            If DateTime.Now > deadline Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return True
    End Function

    Private Shared Sub Watch_Tick(sender As Object, e As EventArgs) Handles Watch.Tick
        For Each form In Application.OpenForms.Cast(Of Form).ToArray
            If Not form.Visible Then Continue For
            If form.GetType.Name.Contains("MessageBox") Then
                Dim text = form.GetType.GetField("msgbox_text", Flags)
                Messages.Add(If(text Is Nothing, form.Text, CStr(text.GetValue(form))))
                form.Close()
                Continue For
            End If
            For Each handler In Answers.ToArray
                If handler(form) Then
                    Answers.Remove(handler)
                    Exit For
                End If
            Next
        Next
    End Sub

End Class
