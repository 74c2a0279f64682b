Imports System.Threading
Imports App = GangaEflowCalculator.My.MyProject

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's forms on one thread of their own, as the program does, and answers the
''' dialogs that they open.
''' </summary>
Friend Module Ui
    Private ReadOnly marshal As Control = StartUiThread()
    ''' <summary>The folder that holds the program and its data, with a trailing "\", as Mainform.path.</summary>
    Public ReadOnly DataFolder As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c) & "\"

    Private Function StartUiThread() As Control
        Dim created As New ManualResetEvent(False)
        Dim control As Control = Nothing
        Dim thread As New Thread(Sub()
                                     control = New Control()
                                     control.CreateControl()
                                     Dim handle As IntPtr = control.Handle
                                     created.Set()
                                     Application.Run()
                                 End Sub)
        thread.IsBackground = True
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        created.WaitOne()
        Return control
    End Function

    Public Sub Run(ByVal action As Action)
        marshal.Invoke(action)
    End Sub

    ''' <summary>Lets the forms load, lay out and paint.</summary>
    Public Sub Settle()
        For i As Integer = 1 To 5
            Application.DoEvents()
            Thread.Sleep(20)
        Next
    End Sub

    ''' <summary>Disposes every window and opens a new main window on the program's data.</summary>
    Public Function StartMainform() As Mainform
        App.Forms.Mainform = Nothing
        App.Forms.Displayflow = Nothing
        App.Forms.Lateral_FDc = Nothing
        App.Forms.modifiedFlow = Nothing
        App.Forms.ModelSelect = Nothing
        App.Forms.NodataMessage = Nothing
        App.Forms.About = Nothing
        App.Forms.Disclaimer = Nothing
        ' The tests run under the test runner, so the program's folder is named here.
        App.Forms.Mainform.path = DataFolder
        App.Forms.Mainform.Show()
        Settle()
        Return App.Forms.Mainform
    End Function

    ''' <summary>
    ''' Runs action on the UI thread; each modal dialog that it opens is handed to answer, which
    ''' must close it. Returns the dialogs' captions in order.
    ''' </summary>
    Public Function WithDialogs(ByVal action As Action, ByVal answer As Action(Of Form)) As List(Of String)
        Dim captions As New List(Of String)
        Using timer As New System.Windows.Forms.Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
                                           If form.Modal AndAlso form.Visible Then
                                               captions.Add(form.Text)
                                               answer(form)
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            action()
        End Using
        Return captions
    End Function

    ''' <summary>A left press and release at a pixel of a control, as the mouse gives them.</summary>
    Public Sub Click(ByVal control As Control, ByVal x As Integer, ByVal y As Integer, Optional ByVal releaseX As Integer = -1, Optional ByVal releaseY As Integer = -1)
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim release As New MouseEventArgs(MouseButtons.Left, 1, If(releaseX < 0, x, releaseX), If(releaseY < 0, y, releaseY), 0)
        GetType(Control).GetMethod("OnMouseDown", flags).Invoke(control, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
        GetType(Control).GetMethod("OnMouseMove", flags).Invoke(control, {release})
        GetType(Control).GetMethod("OnMouseUp", flags).Invoke(control, {release})
        Settle()
    End Sub

    ''' <summary>What a control paints, as a bitmap.</summary>
    Public Function Picture(ByVal control As Control) As Bitmap
        Dim bitmap As New Bitmap(control.Width, control.Height)
        control.DrawToBitmap(bitmap, New Rectangle(0, 0, control.Width, control.Height))
        Return bitmap
    End Function

    ''' <summary>The pixels of a bitmap that have a colour.</summary>
    Public Function PixelsOf(ByVal bitmap As Bitmap, ByVal color As Color) As List(Of Point)
        Dim found As New List(Of Point)
        For x As Integer = 0 To bitmap.Width - 1
            For y As Integer = 0 To bitmap.Height - 1
                If bitmap.GetPixel(x, y).ToArgb() = color.ToArgb() Then found.Add(New Point(x, y))
            Next
        Next
        Return found
    End Function

    Private records As Integer

    ''' <summary>Writes a monthly flow record, one line a month, to a new temporary file; returns its path.</summary>
    Public Function WriteRecord(ByVal ParamArray lines() As String) As String
        records += 1
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "ganga_record_" & records & ".txt")
        IO.File.WriteAllLines(file, lines)
        Return file
    End Function

    ''' <summary>Runs action, closing each message box that it shows; returns their captions.</summary>
    Public Function ClosingMessages(ByVal action As Action) As List(Of String)
        Return WithDialogs(action, Sub(form) form.Close())
    End Function
End Module
