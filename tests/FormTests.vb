''' <summary>
''' Drives the main window and the about box through WinForms without anyone at the screen. OpenForm
''' builds the main window through its private constructor. WhenShown runs an action that may block
''' on a modal window, while a timer finds the newly shown form and lets a callback read it and
''' close it. Values are copied into locals inside the callback and asserted only after WhenShown
''' returns.
''' </summary>
Public Class FormTests

    <Test>
    Public Sub MainOpensTheWindowAndExitClosesIt()
        Dim title = "", welcome = "", scale = ""
        WhenShown(AddressOf nx_create_pdf.Main,
            Sub(form As nx_create_pdf)
                title = form.Text
                welcome = form.lbl_welcome.Text
                scale = form.num_scale.Text
                form.btn_exit.PerformClick()
            End Sub)
        Assert.That(title.Trim, [Is].EqualTo("Create PDF from all Sheets of the Parts in Directory"))
        Assert.That(welcome, Does.Contain("Select Directory"))
        Assert.That(scale, [Is].EqualTo("1.00"))
    End Sub

    <Test>
    Public Sub ClearEmptiesTheLog()
        Using form = OpenForm()
            form.lst_log.Items.Add("Directory to process: parts")
            form.btn_clear.PerformClick()
            Assert.That(form.lst_log.Items, [Is].Empty)
        End Using
    End Sub

    <Test>
    Public Sub AboutShowsTheVersionAndOkClosesIt()
        Dim version = "", about As frm_about = Nothing
        Using form = OpenForm()
            WhenShown(AddressOf form.btn_about.PerformClick,
                Sub(box As frm_about)
                    about = box
                    version = box.lbl_version.Text
                    box.btn_ok.PerformClick()
                End Sub)
        End Using
        ' The expected text is built from the same assembly's version, so the test holds whatever
        ' that number is.
        Assert.That(version, [Is].EqualTo("Version " & GetType(frm_about).Assembly.GetName.Version.ToString))
        Assert.That(about.Visible, [Is].False)
    End Sub

    <Test>
    Public Sub UnloadsImmediately()
        Assert.That(unload.GetUnloadOption(""), [Is].EqualTo(CInt(NXOpen.Session.LibraryUnloadOption.Immediately)))
    End Sub

    ''' <summary>Creates the main window as Main does (its constructor is private) and shows it.</summary>
    Friend Shared Function OpenForm() As nx_create_pdf
        ' CreateInstance with nonPublic True reaches the private constructor; Show adds the window
        ' to Application.OpenForms, where WhenShown looks for forms.
        Dim form = CType(Activator.CreateInstance(GetType(nx_create_pdf), True), nx_create_pdf)
        form.Show()
        Return form
    End Function

    ''' <summary>Runs start, and answer on the first new form of type T that it shows.</summary>
    Friend Shared Sub WhenShown(Of T As Form)(ByVal start As Action, ByVal answer As Action(Of T))
        ' The snapshot stops forms that are already open from being picked, such as the main
        ' window when T is Form.
        Dim before = Application.OpenForms.Cast(Of Form).ToList
        ' A Forms timer ticks only while start pumps messages, so start must run a message loop
        ' until answer closes the form; if start returns first, the timer is disposed and answer
        ' never runs.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                Dim shown = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(f) f.Visible AndAlso Not before.Contains(f))
                If shown Is Nothing Then Return
                ' Stopping before answer means answer runs once, even if it pumps messages itself.
                timer.Stop()
                answer(shown)
            End Sub
        timer.Start()
        start()
        timer.Dispose()
    End Sub

End Class
