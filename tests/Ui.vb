''' <summary>
''' Drives the form as a user would: shows it in a clean program folder and answers its message
''' boxes.
''' </summary>
Module Ui
    ''' <summary>The program folder: the form's own mypath, where it keeps its files.</summary>
    ReadOnly Property AppFolder As String = AppDomain.CurrentDomain.BaseDirectory

    ''' <summary>
    ''' Empties the program folder of the form's files, writes data.xml, and points the stand-in at a
    ''' new empty store, whose path it returns.
    ''' </summary>
    Function CleanFolder(Optional dataXml As String = "<Data><SellerID>S1</SellerID><MarketplaceID>US</MarketplaceID></Data>") As String
        For Each name In {"inbound", "outbound"}
            If Directory.Exists(AppFolder & name) Then Directory.Delete(AppFolder & name, True)
        Next
        For Each name In {"history.txt", "LogMessages.txt", "OrderType.txt"}
            File.Delete(AppFolder & name)
        Next
        File.WriteAllText(AppFolder & "data.xml", dataXml)
        Dim store = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(store)
        Environment.SetEnvironmentVariable("SPAPI_STUB_DIR", store)
        Return store
    End Function

    Function ShowDashboard() As Dashboard
        Dim form As New Dashboard()
        form.Show()
        Return form
    End Function

    ''' <summary>
    ''' Starts the licence period today on a loaded form, by the fields Dashboard_Load sets, so that
    ''' Get Orders runs behind the expiry check.
    ''' </summary>
    Sub StartLicenceToday(form As Dashboard)
        For Each field In {({"mnt", Now.ToString("%M")}), ({"daa", Now.ToString("%d")}), ({"yrr", Now.ToString("yy")})}
            GetType(Dashboard).GetField(field(0), BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(form, field(1))
        Next
    End Sub

    ''' <summary>
    ''' Runs action and answers each message box it opens with the next of replies (the last one
    ''' repeats). Returns the messages shown.
    ''' </summary>
    Function Answering(action As Action, ParamArray replies() As String) As List(Of String)
        Dim shown As New List(Of String)
        Dim answered As New HashSet(Of Form)
        Dim timer As New Timer() With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each box In Application.OpenForms.Cast(Of Form)().ToList()
                    Dim text = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    If text Is Nothing OrElse Not answered.Add(box) Then Continue For
                    Dim reply = replies(Math.Min(shown.Count, replies.Length - 1))
                    shown.Add(CStr(text.GetValue(box)))
                    box.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = reply).PerformClick()
                Next
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Return shown
    End Function
End Module
