' Test helper: every test runs on one UI thread (the program's default Form1 instance belongs
' to the thread that made it); a timer there answers the program's message boxes and file
' dialogs, and each test starts the program afresh on a reset program folder.
Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

Friend Module Ui
    Friend Const sys As String = "/Program Files/valbefen/"
    ' Every message box shown, as "title|text".
    Friend shown As New List(Of String)
    ' Planned answers, used once each in order: a part of the box's text (or "file" for a file
    ' dialog) and the button to press (or the file name to give). Unplanned boxes get their first
    ' button (OK or Yes).
    Private ReadOnly answers As New List(Of String())
    Private ReadOnly work As New BlockingCollection(Of Action)
    Private worker As Thread
    Private clicker As Windows.Forms.Timer

    Friend Sub Answer(ByVal part As String, ByVal button As String)
        answers.Add({part, button})
    End Sub

    Friend Function F() As Form1
        Return Global.ValbeFen.My.MyProject.Forms.Form1
    End Function

    ' Runs body on the UI thread and rethrows what it throws.
    Friend Sub Run(ByVal body As Action)
        If worker Is Nothing Then
            worker = New Thread(AddressOf Pump)
            worker.SetApartmentState(ApartmentState.STA)
            worker.IsBackground = True
            worker.Start()
        End If
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim finished As New ManualResetEventSlim(False)
        work.Add(Sub()
                     Try
                         body()
                     Catch ex As Exception
                         failure = ExceptionDispatchInfo.Capture(ex)
                     Finally
                         finished.Set()
                     End Try
                 End Sub)
        If Not finished.Wait(180000) Then Throw New TimeoutException("UI thread did not finish")
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    Private Sub Pump()
        clicker = New Windows.Forms.Timer With {.Interval = 40}
        AddHandler clicker.Tick, AddressOf Tick
        clicker.Start()
        Dim job As Action = Nothing
        Do
            If work.TryTake(job, 20) Then job() Else Application.DoEvents()
        Loop
    End Sub

    ' Boxes already answered; the press itself runs after the tick, so that a box it opens in
    ' turn is answered too.
    Private ReadOnly answered As New HashSet(Of Form)

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        answered.RemoveWhere(Function(b) Not b.Visible)
        For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not box.Visible OrElse answered.Contains(box) Then Continue For
            If box.GetType().Name = "MessageBoxForm" Then
                Dim text As String = CStr(box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box))
                shown.Add(box.Text & "|" & text)
                Dim buttons = CType(box.GetType().GetField("buttons", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box), Button())
                Dim want As String = Planned(text)
                Dim pick As Button = buttons.FirstOrDefault(Function(b) b IsNot Nothing AndAlso b.Text.Replace("&", "") = want)
                If pick Is Nothing Then pick = buttons.First(Function(b) b IsNot Nothing)
                answered.Add(box)
                box.BeginInvoke(New Action(AddressOf pick.PerformClick))
            ElseIf box.GetType().Name = "DialogForm" Then
                For Each dlg As FileDialog In {F().od, F().sd}
                    Dim name = CType(GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dlg), ComboBox)
                    If name.FindForm() IsNot box Then Continue For
                    Dim file As String = Planned("file")
                    Dim press As String = "openSaveButton"
                    If file Is Nothing Then press = "cancelButton" Else name.Text = file
                    answered.Add(box)
                    box.BeginInvoke(New Action(AddressOf CType(GetType(FileDialog).GetField(press, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dlg), Button).PerformClick))
                Next
            End If
        Next
    End Sub

    Private Function Planned(ByVal text As String) As String
        For Each a In answers
            If text.Contains(a(0)) Then
                answers.Remove(a)
                Return a(1)
            End If
        Next
        Return Nothing
    End Function

    ' The program's start as on a fresh run: the old window gone, the program folder holding
    ' only the shipped files (plus what the test puts there), module state as at process start.
    Friend Sub Start(Optional ByVal prepare As Action = Nothing)
        Global.ValbeFen.My.MyProject.Forms.Form1 = Nothing
        For Each n In {"aq_com.cxy", "aq_rec.cxy", "aq_names.cxy", "aq_prefs.cxy", "aq_source.aqq", "aq_temp.tmp", "aq_bak.bak", "aq_com_bak.cxy", "aq_rec_bak.cxy", "aq_names_bak.cxy"}
            IO.File.Delete(sys & n)
        Next
        changes = False
        edit_mode = 0
        add_xyp = 0
        hadata = 0
        shown.Clear()
        answers.Clear()
        If prepare IsNot Nothing Then prepare()
        F().Show()
        Application.DoEvents()
    End Sub

    ' Presses a control as a tap does, whether or not its page is on screen (or raises another of
    ' its events, such as OnGotFocus).
    Friend Sub Tap(ByVal c As Control, Optional ByVal what As String = "OnClick")
        GetType(Control).GetMethod(what, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
    End Sub

    ' Adds a tree through the editor as the user does (type index, tag, Disable ticked, then
    ' the List tab); past the trees demo mode lets the Add button make, the routine it guards.
    Friend Sub AddTree(ByVal typ As Integer, ByVal tag As String, Optional ByVal more As Action(Of Form1) = Nothing)
        Dim w As Form1 = F()
        If total_trees < 3 Then
            Tap(w.new_but)
        Else
            control = 13
            w.taby.SelectedIndex = 2
        End If
        w.typ_combo.SelectedIndex = typ
        w.tag_tb.Text = tag
        Tap(w.dis_cb)
        If more IsNot Nothing Then more(w)
        w.taby.SelectedIndex = 0
    End Sub

    ' Opens the editor on the current tree: the Edit button, or with three trees or more (which
    ' demo mode refuses) the routine it guards.
    Friend Sub EditTree()
        If total_trees < 3 Then
            Tap(F().ed_but)
        Else
            control = 11
            F().taby.SelectedIndex = 2
        End If
    End Sub

    ' Runs one of the form's own routines that a gate or a dialog stands in front of.
    Friend Function Call_(ByVal name As String, ParamArray ByVal args() As Object) As Object
        Return GetType(Form1).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(F(), args)
    End Function

    ' A map position read back from a tap: within 100 mm (about a pixel) of the point tapped.
    Friend Sub Near(ByVal expected As Double, ByVal actual As Double)
        Assert.InRange(actual, expected - 100, expected + 100)
    End Sub

    ' A press of the mouse on c at pixel (px, py): what is OnMouseDown or OnMouseUp.
    Friend Sub Mouse(ByVal c As Control, ByVal what As String, ByVal px As Integer, ByVal py As Integer)
        GetType(Control).GetMethod(what, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {New MouseEventArgs(MouseButtons.Left, 1, px, py, 0)})
    End Sub

    ' A tap on the map at the map point (x, y).
    Friend Sub MapTap(ByVal x As Double, ByVal y As Double)
        Dim w As Form1 = F()
        Dim px = CInt((x - view_x) / zoom_rate + w.apb.Width / 2)
        Dim py = CInt((y - view_y) / zoom_rate + w.apb.Height / 2)
        Mouse(w.apb, "OnMouseDown", px, py)
        Mouse(w.apb, "OnMouseUp", px, py)
    End Sub

    ' One of the nine drawn buttons of the map toolbar: 0 cancel, 1 ok, 2 close, 3 add, 4 add
    ' multiple, 5 add boundary, 6 reposition, 7 zoom in, 8 zoom out.
    Friend Sub Tool(ByVal ga As Integer)
        Dim w As Form1 = F()
        Dim flags = BindingFlags.Instance Or BindingFlags.NonPublic
        Dim xs = CType(GetType(Form1).GetField("map_but_x", flags).GetValue(w), Short())
        Dim scaler = CSng(GetType(Form1).GetField("map_but_scaler", flags).GetValue(w))
        Dim size = CShort(GetType(Form1).GetField("map_but_size", flags).GetValue(w))
        Mouse(w.pb3, "OnMouseDown", xs(ga) + size \ 2, CInt(scaler + size / 2))
    End Sub

    ' A plan of 20 x 15 m (millimetres): its boundary, a circle and a point.
    Friend Function Plan() As String
        Using bw As New IO.BinaryWriter(IO.File.Create("/tmp/valbefen_p.aqf"))
            bw.Write(8859382) : bw.Write(0) : bw.Write(CShort(1)) : bw.Write(CShort(0))
            bw.Write(CByte(2)) : bw.Write(15000) : bw.Write(4000) : bw.Write(1500)
            bw.Write(CByte(40)) : bw.Write(15000) : bw.Write(10000)
            For Each l In {({0, 0, 20000, 0}), ({20000, 0, 20000, 15000}), ({20000, 15000, 0, 15000}), ({0, 15000, 0, 0})}
                bw.Write(CByte(1))
                For Each v In l
                    bw.Write(v)
                Next
            Next
            bw.Write(CByte(77))
        End Using
        Return "/tmp/valbefen_p.aqf"
    End Function

    ' Line n (1-based) of the working survey.
    Friend Function Line(ByVal n As Integer) As String
        Return IO.File.ReadAllLines(sys & "aq_source.aqq")(n - 1)
    End Function

    Friend Function Rows() As String()
        Return F().alb.Items.Cast(Of Object)().Select(Function(o) CStr(o)).ToArray()
    End Function
End Module
