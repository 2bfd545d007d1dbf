<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the game's forms as a player does. A test body runs on a thread of its own, so the
''' default instances (My.Forms) are new for each test, and every form that it opens is handed
''' once to the answer, which clicks through it while the form's own message loop runs.
''' </summary>
Friend Module UI
    Private Const ALL As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>The program's default instances (My.Forms), new on each test's thread.</summary>
    ReadOnly Property Forms As Global.麻雀衰弱.My.MyProject.MyForms
        Get
            Return Global.麻雀衰弱.My.MyProject.Forms
        End Get
    End Property

    Sub Run(ByVal body As Action, Optional ByVal answer As Action(Of Form) = Nothing)
        Dim failure As Exception = Nothing
        Dim t As New Threading.Thread(
            Sub()
                Dim seen As New HashSet(Of Form)
                Dim poll As New System.Windows.Forms.Timer With {.Interval = 50}
                AddHandler poll.Tick,
                    Sub()
                        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                            If f.Visible AndAlso Not f.InvokeRequired AndAlso answer IsNot Nothing AndAlso seen.Add(f) Then
                                f.BeginInvoke(New MethodInvoker(
                                    Sub()
                                        Try
                                            answer(f)
                                        Catch ex As Exception
                                            If failure Is Nothing Then failure = ex
                                        End Try
                                    End Sub))
                            End If
                        Next
                    End Sub
                poll.Start()
                Try
                    body()
                Catch ex As Exception
                    If failure Is Nothing Then failure = ex
                End Try
                poll.Stop()
            End Sub)
        t.IsBackground = True
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.Start()
        Dim waited As Integer = 0
        Do Until t.Join(100)
            waited += 100
            If waited > 180000 OrElse (failure IsNot Nothing AndAlso Not t.Join(3000)) Then
                If failure Is Nothing Then failure = New TimeoutException("a form was left open")
                Exit Do
            End If
        Loop
        If failure IsNot Nothing Then ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>Raises a control's own event, as Windows does, through its protected On… method.</summary>
    Sub Raise(ByVal ctl As Control, ByVal name As String, ByVal args As EventArgs)
        ctl.GetType().GetMethod(name, ALL, Nothing, {args.GetType()}, Nothing).Invoke(ctl, {args})
    End Sub

    Sub Click(ByVal ctl As Control)
        Raise(ctl, "OnClick", EventArgs.Empty)
    End Sub

    Sub Press(ByVal ctl As Control, ByVal button As MouseButtons)
        Raise(ctl, "OnMouseDown", New MouseEventArgs(button, 1, 2, 2, 0))
    End Sub

    Function Field(ByVal obj As Object, ByVal name As String) As Object
        Return obj.GetType().GetField(name, ALL).GetValue(obj)
    End Function

    Sub SetField(ByVal obj As Object, ByVal name As String, ByVal value As Object)
        obj.GetType().GetField(name, ALL).SetValue(obj, value)
    End Sub

    Function Invoke(ByVal obj As Object, ByVal name As String, ParamArray args() As Object) As Object
        Return obj.GetType().GetMethod(name, ALL).Invoke(obj, args)
    End Function

    ''' <summary>The colour of uraf.gif, the back of a tile.</summary>
    Public ReadOnly BACK As Integer = Color.FromArgb(&H30, &H30, &H30).ToArgb()

    ''' <summary>Fresh data files, and the globals as btnStart_Click leaves them for a hand.</summary>
    Sub NewGame(Optional ByVal flips As Integer = 150)
        IO.File.WriteAllText(DATA_PATH & "high_score.txt", "0" & vbCrLf)
        IO.File.WriteAllText(DATA_PATH & "record.txt", "")
        IO.File.WriteAllText(DATA_PATH & "custom.txt", "False" & vbCrLf & "150" & vbCrLf & Replace(Space(5), " ", "0" & vbCrLf))
        KyokuCount = 0 : BaCount = 0 : Score = 0 : Ke = 1
        Have_Count = flips : GetCount = 0
        Ba_Pai_Sort = True
        For i As Integer = 0 To 9
            Item_Have(i) = -1
        Next
    End Sub

    ''' <summary>
    ''' Answers the dialogs as a player does: frmMain gets `turn`, frmGet its left card, frmAgari its
    ''' slot stopped and 次局 (what it showed goes to `shown`), other forms `other`, and a message box
    ''' `reply`.
    ''' </summary>
    Function Player(ByVal turn As Action(Of frmMain), Optional ByVal shown As Action(Of String) = Nothing,
                    Optional ByVal other As Action(Of Form) = Nothing, Optional ByVal reply As DialogResult = DialogResult.No) As Action(Of Form)
        Return Sub(f)
                   If TypeOf f Is frmMain Then
                       turn(f)
                   ElseIf TypeOf f Is frmGet Then
                       Click(CType(f, frmGet).btnLeft)
                   ElseIf TypeOf f Is frmAgari Then
                       With CType(f, frmAgari)
                           If shown IsNot Nothing Then shown(.lblYaku.Text & .lblScore.Text)
                           If .btnStop.Visible Then Click(.btnStop)
                           Click(.btnNext)
                       End With
                   ElseIf other Is Nothing OrElse f.GetType().Name = "MessageBoxForm" Then
                       f.DialogResult = reply
                   Else
                       other(f)
                   End If
               End Sub
    End Function

    ''' <summary>Plays a hand in frmMain's default instance, as frmTitle opens it; returns what frmAgari showed.</summary>
    Function PlayHand(ByVal turn As Action(Of frmMain), Optional ByVal reply As DialogResult = DialogResult.No) As String
        Dim shown As String = Nothing
        Run(Sub() Forms.frmMain.ShowDialog(), Player(turn, Sub(s) shown = s, Nothing, reply))
        Return shown
    End Function

    ''' <summary>Puts tiles in the hand as drawn pairs leave them: sorted, and waiting for a discard above 13.</summary>
    Sub Deal(ByVal m As frmMain, ParamArray tiles() As Integer)
        Dim hand(14) As Integer
        For i As Integer = 0 To 14
            hand(i) = If(i < tiles.Length, tiles(i), 1000)
        Next
        SetField(m, "Self_Pai", hand)
        SetField(m, "Self_Count", tiles.Length)
        Invoke(m, "Self_Sort")
        SetField(m, "Dump", tiles.Length > 13)
    End Sub

    ''' <summary>Declares 自摸 on a dealt hand whose last pair was `agari`, with `dora` as the only dora.</summary>
    Function Tsumo(ByVal agari As Integer, ByVal dora As Integer, ParamArray tiles() As Integer) As String
        Return PlayHand(Sub(m)
                            Deal(m, tiles)
                            SetField(m, "AgariPai", agari)
                            SetField(m, "DoraPai", New Integer() {dora, dora, dora, dora, dora})
                            Click(m.btnTumo)
                        End Sub)
    End Function

    Function Mat(ByVal m As frmMain, ByVal n As Integer) As PictureBox
        Return m.pnlMat.Controls("picPai" & n)
    End Function

    ''' <summary>The colour at the middle of a picture: each placeholder tile is one plain colour.</summary>
    Function Face(ByVal pic As PictureBox) As Integer
        Dim b As Bitmap = pic.Image
        Return b.GetPixel(b.Width \ 2, b.Height \ 2).ToArgb()
    End Function
End Module
