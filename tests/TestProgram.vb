<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program's parts as the program joins them, on copies of the shipped data files, and
''' answers its modal dialogs as a user pressing Enter would.
''' </summary>
Friend Module TestProgram

    ''' <summary>The default instance of the options form, whose path boxes Init reads.</summary>
    Friend ReadOnly Property Options() As frmOption
        Get
            Return Global.prjSkylera.My.MyProject.Forms.frmOption
        End Get
    End Property

    Function NewFolder() As String
        Dim strDir As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(strDir)
        Return strDir
    End Function

    ''' <summary>
    ''' Points the Options' paths at copies of the shipped words.slr and template.slr in a new folder
    ''' and starts the main form, whose Load runs Init.
    ''' </summary>
    Function StartMain() As frmMain
        Dim strDir As String = NewFolder()
        For Each strName As String In {WORDS_FILE, TEMPLATE_FILE}
            IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, strName), IO.Path.Combine(strDir, strName))
        Next
        Options.txbWordsPath.Text = IO.Path.Combine(strDir, WORDS_FILE)
        Options.txbTemplatesPath.Text = IO.Path.Combine(strDir, TEMPLATE_FILE)
        ' frmMain_Load refuses a second copy with a modal message: fail here rather than wait on it.
        Assert.Single(Process.GetProcessesByName(Process.GetCurrentProcess().ProcessName))
        Dim frm As New frmMain
        frm.Show()
        Return frm
    End Function

    ''' <summary>The modal dialog on top that still waits for an answer, if any.</summary>
    Function OpenDialog() As Form
        Return Application.OpenForms.Cast(Of Form)().LastOrDefault( _
            Function(f) f.Modal AndAlso f.AcceptButton IsNot Nothing AndAlso f.DialogResult = DialogResult.None)
    End Function

    ''' <summary>
    ''' Answers each of the next n modal dialogs by pressing its accept button, the first of them by
    ''' answer where given, as the user's input there; a dialog that answer itself opens needs an
    ''' AcceptDialogs of its own.
    ''' </summary>
    Sub AcceptDialogs(ByVal n As Integer, Optional ByVal answer As Action = Nothing)
        Dim tim As New Timer With {.Interval = 100}
        AddHandler tim.Tick, Sub()
                                 Dim frm As Form = OpenDialog()
                                 If frm Is Nothing Then Exit Sub
                                 n -= 1
                                 If n <= 0 Then tim.Stop()
                                 Dim act As Action = answer
                                 answer = Nothing
                                 If act IsNot Nothing Then act() Else frm.AcceptButton.PerformClick()
                             End Sub
        tim.Start()
    End Sub

    ''' <summary>Adds each item to the stock through ストックへ追加.</summary>
    Sub FillStock(ByVal frm As frmMain, ByVal ParamArray items() As String)
        For Each str As String In items
            frm.txbText.Text = str
            frm.btnMoveStock.PerformClick()
        Next
    End Sub

    ''' <summary>Each word of the store as "category|word|sub1|sub2|sub3|sub4", in its order.</summary>
    Function WordRows(ByVal words As clsWordManagement) As String()
        Dim lst As New List(Of String)
        Dim c, w, s1, s2, s3, s4 As String
        c = "" : w = "" : s1 = "" : s2 = "" : s3 = "" : s4 = ""
        For i As Integer = 1 To words.Count()
            words.GetWordAndCategory(i, c, w, s1, s2, s3, s4)
            lst.Add(String.Join("|", {c, w, s1, s2, s3, s4}))
        Next
        Return lst.ToArray()
    End Function

    ''' <summary>A double-click on a list, as the mouse gives it.</summary>
    Sub DoubleClick(ByVal ctl As Control)
        GetType(Control).GetMethod("OnMouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(ctl, {New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)})
    End Sub

End Module
