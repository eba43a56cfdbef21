<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test harness. Every test runs on one UI thread with a message loop, where the program is
''' started as My.Application starts it. Modal dialogs (message boxes, input boxes, the file
''' dialog) are answered from a queue; each one's text is kept in Messages, and a dialog nobody
''' answers is closed.
''' </summary>
Friend Module Ui
    Private m_Marshal As Control
    Private m_Panel As PlayernPanel
    Private ReadOnly m_Answers As New Queue(Of Action(Of Form))
    Private ReadOnly m_Answered As New HashSet(Of Form)
    Friend ReadOnly Messages As New List(Of String)
    Friend WavFolder As String
    Private m_strRoot As String

    ''' <summary>
    ''' Runs pAction on the UI thread and passes on its exception.
    ''' </summary>
    Friend Sub Run(ByVal pAction As Action)
        If m_Marshal Is Nothing Then StartUiThread()
        Dim exError As Exception = Nothing
        m_Marshal.Invoke(New MethodInvoker(Sub()
                                               Try
                                                   pAction()
                                               Catch ex As Exception
                                                   exError = ex
                                               End Try
                                           End Sub))
        If exError IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(exError).Throw()
    End Sub

    Private Sub StartUiThread()
        Dim evtReady As New Threading.ManualResetEvent(False)
        Dim thrUi As New Threading.Thread(Sub()
                                              Dim strRoot As String = Path.Combine(Path.GetTempPath(), "SoundControl.Tests." & Guid.NewGuid().ToString("N"))
                                              m_strRoot = strRoot
                                              Environment.SetEnvironmentVariable("WMPLIB_LIBRARY", Path.Combine(strRoot, "Library"))
                                              m_Marshal = New Control()
                                              m_Marshal.CreateControl()
                                              Dim timDialogs As New Timer With {.Interval = 30}
                                              AddHandler timDialogs.Tick, AddressOf AnswerDialogs
                                              timDialogs.Start()
                                              evtReady.Set()
                                              Application.Run()
                                          End Sub)
        thrUi.IsBackground = True
        thrUi.SetApartmentState(Threading.ApartmentState.STA)
        thrUi.Start()
        evtReady.WaitOne()
    End Sub

#Region "Program"
    ''' <summary>
    ''' Starts the program afresh: default settings, a new music folder, a media library of
    ''' playlists "List 1", "List 2", ... with the given numbers of one-minute tracks, then the
    ''' panel.
    ''' </summary>
    Friend Sub Start(ByVal ParamArray pTrackCounts() As Integer)
        StopProgram()
        WavFolder = Path.Combine(m_strRoot, "Music" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(WavFolder)
        My.Settings.Reset()
        My.Settings.ImportPath = WavFolder & Path.DirectorySeparatorChar
        Messages.Clear()
        Dim wmpLibrary As New WMPLib.WindowsMediaPlayer
        Dim arrAll As WMPLib.IWMPPlaylistArray = wmpLibrary.playlistCollection.getAll()
        For intIndex As Integer = 0 To arrAll.count - 1
            wmpLibrary.playlistCollection.remove(arrAll.Item(intIndex))
        Next
        For intList As Integer = 1 To pTrackCounts.Length
            Dim arrFiles(pTrackCounts(intList - 1) - 1) As String
            For intTrack As Integer = 1 To arrFiles.Length
                arrFiles(intTrack - 1) = Wav("T" & intTrack, 60)
            Next
            AddPlaylist("List " & intList, arrFiles)
        Next
        Restart()
    End Sub

    ''' <summary>
    ''' Closes the program and starts it again as My.Application does, with the settings and the
    ''' library as they are.
    ''' </summary>
    Friend Sub Restart()
        StopProgram()
        Dim appProgram As New Global.SoundControl.My.MyApplication()
        GetType(Global.SoundControl.My.MyApplication).GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(appProgram, Nothing)
        m_Panel = CType(GetType(Global.SoundControl.My.MyApplication).GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(appProgram), PlayernPanel)
        m_Panel.Show()
        Pump(100)
    End Sub

    Private Sub StopProgram()
        If m_Panel Is Nothing OrElse m_Panel.IsDisposed Then Exit Sub
        Player.Command(clsMediaPlayer.PlayerCommands.cStop, True)
        m_Panel.Close()
        Pump(50)
    End Sub

    Friend ReadOnly Property Panel As PlayernPanel
        Get
            Return m_Panel
        End Get
    End Property

    Friend ReadOnly Property Player As clsMediaPlayer
        Get
            Return CType(Field(m_Panel, "myMediaPlayer"), clsMediaPlayer)
        End Get
    End Property

    ''' <summary>
    ''' The player instance now in use.
    ''' </summary>
    Friend ReadOnly Property Wmp As WMPLib.WindowsMediaPlayer
        Get
            Return Player.CoreMediaPlayer
        End Get
    End Property

    Friend Function AddPlaylist(ByVal pName As String, ByVal ParamArray pFiles() As String) As WMPLib.IWMPPlaylist
        Dim wmpLibrary As New WMPLib.WindowsMediaPlayer
        Dim pPlaylist As WMPLib.IWMPPlaylist = wmpLibrary.playlistCollection.newPlaylist(pName)
        For Each strFile As String In pFiles
            pPlaylist.appendItem(wmpLibrary.newMedia(strFile))
        Next
        Return pPlaylist
    End Function

    ''' <summary>
    ''' A silent WAV file (8 kHz, 8 bit, mono) of the given length in the music folder.
    ''' </summary>
    Friend Function Wav(ByVal pName As String, ByVal pSeconds As Double) As String
        Dim strPath As String = Path.Combine(WavFolder, pName & ".wav")
        Dim intBytes As Integer = CInt(pSeconds * 8000)
        Using wrtWave As New BinaryWriter(File.Create(strPath))
            wrtWave.Write("RIFF".ToCharArray()) : wrtWave.Write(36 + intBytes) : wrtWave.Write("WAVEfmt ".ToCharArray())
            wrtWave.Write(16) : wrtWave.Write(CShort(1)) : wrtWave.Write(CShort(1)) : wrtWave.Write(8000) : wrtWave.Write(8000)
            wrtWave.Write(CShort(1)) : wrtWave.Write(CShort(8)) : wrtWave.Write("data".ToCharArray()) : wrtWave.Write(intBytes)
            wrtWave.Write(Enumerable.Repeat(CByte(128), intBytes).ToArray())
        End Using
        Return strPath
    End Function
#End Region

#Region "Windows and dialogs"
    ''' <summary>
    ''' Opens Options from the panel and returns it.
    ''' </summary>
    Friend Function OpenOptions() As frmSettings
        m_Panel.btnOptions.PerformClick()
        Pump(100)
        Return m_Panel.OwnedForms.OfType(Of frmSettings).Last()
    End Function

    ''' <summary>
    ''' The next dialog gets pText typed and OK pressed; Nothing cancels it.
    ''' </summary>
    Friend Sub AnswerText(ByVal pText As String)
        m_Answers.Enqueue(Sub(frm)
                              If pText Is Nothing Then
                                  frm.DialogResult = DialogResult.Cancel
                              Else
                                  AllControls(frm).OfType(Of TextBox).First().Text = pText
                                  frm.AcceptButton.PerformClick()
                              End If
                          End Sub)
    End Sub

    ''' <summary>
    ''' The next dialog, a message box, gets the button with this caption pressed.
    ''' </summary>
    Friend Sub AnswerButton(ByVal pCaption As String)
        m_Answers.Enqueue(Sub(frm) AllControls(frm).OfType(Of Button).First(Function(b) b.Text = pCaption).PerformClick())
    End Sub

    ''' <summary>
    ''' The next dialog, the file dialog, gets these files of the music folder chosen.
    ''' </summary>
    Friend Sub AnswerFiles(ByVal ParamArray pNames() As String)
        m_Answers.Enqueue(Sub(frm)
                              AllControls(frm).OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = String.Join(" ", pNames.Select(Function(n) """" & n & """"))
                              AllControls(frm).OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                          End Sub)
    End Sub

    ''' <summary>
    ''' The next dialog, the file dialog, has the names it lists put in pListed and is cancelled.
    ''' </summary>
    Friend Sub AnswerListed(ByVal pListed As List(Of String))
        m_Answers.Enqueue(Sub(frm)
                              pListed.AddRange(AllControls(frm).OfType(Of ListView).First().Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
                              AllControls(frm).OfType(Of Button).First(Function(b) b.Text = "Cancel").PerformClick()
                          End Sub)
    End Sub

    ''' <summary>
    ''' Keeps "title: message" of a message box, "title: entry shown" of another dialog.
    ''' </summary>
    Private Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs)
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If frm.Modal AndAlso frm.Visible AndAlso m_Answered.Add(frm) Then
                ' Mono shows the file dialog in the same window each time.
                AddHandler frm.VisibleChanged, Sub() If Not frm.Visible Then m_Answered.Remove(frm)
                Dim fldText As FieldInfo = frm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Messages.Add(frm.Text & ": " & If(fldText Is Nothing, AllControls(frm).OfType(Of TextBox).Select(Function(t) t.Text).FirstOrDefault(), CStr(fldText.GetValue(frm))))
                ' Answered after this tick, so a dialog that the answer opens gets its own tick.
                Dim actAnswer As Action(Of Form) = If(m_Answers.Count > 0, m_Answers.Dequeue(), Sub(f) f.Close())
                frm.BeginInvoke(New MethodInvoker(Sub()
                                                      Try
                                                          actAnswer(frm)
                                                      Catch ex As Exception
                                                          Messages.Add("answer failed: " & ex.Message)
                                                          frm.Close()
                                                      End Try
                                                  End Sub))
                Exit Sub
            End If
        Next
    End Sub

    Friend Function AllControls(ByVal pParent As Control) As IEnumerable(Of Control)
        Return pParent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function
#End Region

#Region "Waiting and reflection"
    Friend Sub Pump(ByVal pMilliseconds As Integer)
        WaitFor(Function() False, pMilliseconds)
    End Sub

    ''' <summary>
    ''' Lets the message loop run until pCondition holds or the time is up; returns pCondition.
    ''' </summary>
    Friend Function WaitFor(ByVal pCondition As Func(Of Boolean), Optional ByVal pMilliseconds As Integer = 5000) As Boolean
        Dim swTime As Stopwatch = Stopwatch.StartNew()
        Do
            Application.DoEvents()
            If pCondition() Then Return True
            Threading.Thread.Sleep(5)
        Loop While swTime.ElapsedMilliseconds < pMilliseconds
        Return pCondition()
    End Function

    ''' <summary>
    ''' Calls a private method, as the form's own event handlers do.
    ''' </summary>
    Friend Function CallPrivate(ByVal pObject As Object, ByVal pName As String, ByVal ParamArray pArgs() As Object) As Object
        Return pObject.GetType().GetMethod(pName, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(pObject, pArgs)
    End Function

    Friend Function Field(ByVal pObject As Object, ByVal pName As String) As Object
        Dim prpField As PropertyInfo = pObject.GetType().GetProperty(pName, BindingFlags.NonPublic Or BindingFlags.Instance)
        If prpField IsNot Nothing Then Return prpField.GetValue(pObject)
        Return pObject.GetType().GetField(pName, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(pObject)
    End Function
#End Region
End Module
