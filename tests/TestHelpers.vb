<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A main window on a new database, and the ways a test drives it without waiting on a window.
''' </summary>
Module TestHelpers

    ''' <summary>
    ''' A new database file with user 1, a glucose target of 80 to 140 mg/dL, and the readings given
    ''' as (PParasType, PParasSubType, PMeterSlotType, MDate, MTime, MValue1); the main window shown
    ''' on it.
    ''' </summary>
    Function NewMainForm(ByVal ParamArray readings()() As Object) As MainForm
        GetDBData.DBFile = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString & ".db")
        GetDBData.Execute("insert into UserTarget values (1, 0, 0, 80, 140)")
        For Each r As Object() In readings
            GetDBData.Execute("insert into MResult (UserNo, PParasType, PParasSubType, PMeterSlotType, MDate, MTime, MValue1, MNote) values (1, @p0, @p1, @p2, @p3, @p4, @p5, '')", r)
        Next
        Dim f As New MainForm
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Function Today() As String
        Return DateTime2String_Date(Date.Today)
    End Function

    ''' <summary>
    ''' Calls a private method, such as an event handler.
    ''' </summary>
    Sub Run(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object)
        target.GetType().GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, args)
    End Sub

    ''' <summary>
    ''' Runs the action while a timer hands each open dialog to answer, after the timer's turn, and
    ''' closes each message box; returns the messages in the order shown.
    ''' </summary>
    Function WithAnswers(ByVal action As Action, Optional ByVal answer As Action(Of Form) = Nothing) As List(Of String)
        Dim messages As New List(Of String)
        Dim answered As New List(Of Form)
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                       If f.GetType().Name = "MessageBoxForm" Then
                                           messages.Add(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f))
                                           f.Close()
                                       ElseIf answer IsNot Nothing AndAlso f.Modal AndAlso Not answered.Contains(f) Then
                                           answered.Add(f)
                                           f.BeginInvoke(answer, f)
                                       End If
                                   Next
                               End Sub
            t.Start()
            action()
        End Using
        Return messages
    End Function

    Function FindControl(Of T As Control)(ByVal parent As Control) As T
        For Each c As Control In parent.Controls
            If TypeOf c Is T Then Return c
            Dim found As T = FindControl(Of T)(c)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function
End Module
