' Shared set-up for the tests: no accounts, history or logs, a settings.txt pointing AlnoRex at
' the API stand-in (reached through http_proxy, as tests/run sets it), Form1 started as the
' program starts it, reflection for its private members, and message boxes answered while an
' action runs.
<Assembly: Apartment(Threading.ApartmentState.STA)>

Public MustInherit Class FormTestBase

    Protected Shared ReadOnly AppDir As String = Path.GetDirectoryName(GetType(AlnoRex.Form1).Assembly.Location)
    Protected Form As AlnoRex.Form1

    <SetUp>
    Public Sub ResetFiles()
        For Each name As String In {"accounts.txt", "history.txt"}
            File.Delete(Path.Combine(AppDir, name))
        Next
        If Directory.Exists(Path.Combine(AppDir, "logs")) Then Directory.Delete(Path.Combine(AppDir, "logs"), True)
        WriteSettings()
    End Sub

    <TearDown>
    Public Sub DisposeForm()
        If Form IsNot Nothing Then Form.Dispose()
        Form = Nothing
    End Sub

    Protected Sub WriteSettings(ParamArray extraLines As String())
        File.WriteAllLines(Path.Combine(AppDir, "settings.txt"), {"API_Protocol|http://"}.Concat(extraLines))
    End Sub

    ''' <summary>Shows a new Form1, so its Load runs, and returns it.</summary>
    Protected Function StartForm() As AlnoRex.Form1
        If Form IsNot Nothing Then Form.Dispose()
        Form = New AlnoRex.Form1
        Form.Show()
        Application.DoEvents()
        Return Form
    End Function

    Protected Function Field(name As String) As Object
        Return GetType(AlnoRex.Form1).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Form)
    End Function

    Protected Sub SetField(name As String, value As Object)
        GetType(AlnoRex.Form1).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Form, value)
    End Sub

    Protected Function CallPrivate(target As Object, name As String, ParamArray args As Object()) As Object
        Return target.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Function

    ''' <summary>
    ''' Runs the action while a timer answers each message box it opens; returns their texts, one
    ''' a line.
    ''' </summary>
    Protected Function Answering(answer As DialogResult, action As Action) As String
        Dim texts As New Text.StringBuilder
        Using watcher As New Timer With {.Interval = 50}
            AddHandler watcher.Tick,
                Sub()
                    For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
                        If open.GetType().Name = "MessageBoxForm" Then
                            texts.AppendLine(CStr(open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(open)))
                            open.DialogResult = answer
                        End If
                    Next
                End Sub
            watcher.Start()
            action()
        End Using
        Return texts.ToString()
    End Function

    ''' <summary>Writes accounts.txt with the user as the one, active account.</summary>
    Protected Sub SaveActiveAccount(username As String, password As String)
        File.WriteAllText(Path.Combine(AppDir, "accounts.txt"), String.Join(vbTab, "True", username, "Ok", "", "Remove", StubToken(username, password)))
    End Sub

    ''' <summary>A token for the user, asked of the stand-in directly.</summary>
    Protected Shared Function StubToken(username As String, password As String) As String
        Using wc As New Net.WebClient
            Dim values As New Specialized.NameValueCollection From {{"username", username}, {"password", password}}
            Return Text.Encoding.UTF8.GetString(wc.UploadValues("http://api.alsalia.example/v1/auth/", values)).Substring(2)
        End Using
    End Function

End Class
