Imports System.Reflection

' The program keeps its state in ModuleMain's shared fields, so tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Plays the user's part in the program's dialogs. A WinForms timer offers the form on top to
''' each step in turn until the step says it is done; whatever is still open after 30 seconds,
''' or after a step fails, is cancelled and fails the test.
''' </summary>
Module Ui
    Sub Answering(ByVal act As Action, ByVal ParamArray steps() As Func(Of Form, Boolean))
        Dim pending As New Queue(Of Func(Of Form, Boolean))(steps)
        Dim before As List(Of Form) = Application.OpenForms.Cast(Of Form)().ToList()
        Dim started As Date = Now
        Dim failure As String = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                timer.Stop()
                Dim top As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible)
                Try
                    If pending.Count > 0 AndAlso top IsNot Nothing AndAlso pending.Peek()(top) Then pending.Dequeue()
                    If (Now - started).TotalSeconds > 30 Then failure = "still open: " & If(top Is Nothing, "nothing", top.Text & " " & BoxText(top))
                Catch ex As Exception
                    failure = ex.ToString()
                End Try
                If failure Is Nothing Then
                    timer.Start()
                Else
                    For Each f As Form In Application.OpenForms.Cast(Of Form)().Except(before).Reverse().ToList()
                        f.DialogResult = DialogResult.Cancel
                    Next
                End If
            End Sub
        timer.Start()
        Try
            act()
        Catch ex As Exception When failure IsNot Nothing
        Finally
            timer.Dispose()
        End Try
        Assert.True(failure Is Nothing, failure)
        Assert.True(pending.Count = 0, pending.Count & " steps were never reached")
    End Sub

    ''' <summary>A step for the form on top when it is a T (and ready, if asked): does act.</summary>
    Function OnForm(Of T As Form)(ByVal act As Action(Of T), Optional ByVal ready As Func(Of T, Boolean) = Nothing) As Func(Of Form, Boolean)
        Return Function(f As Form)
                   If Not TypeOf f Is T OrElse (ready IsNot Nothing AndAlso Not ready(CType(f, T))) Then Return False
                   act(CType(f, T))
                   Return True
               End Function
    End Function

    ''' <summary>A step for a message box with this caption: hands its text to read, presses button.</summary>
    Function Box(ByVal caption As String, ByVal button As String, Optional ByVal read As Action(Of String) = Nothing) As Func(Of Form, Boolean)
        Return Function(f As Form)
                   If f.Text <> caption OrElse BoxText(f) Is Nothing Then Return False
                   If read IsNot Nothing Then read(BoxText(f))
                   Press(f, button)
                   Return True
               End Function
    End Function

    ''' <summary>A step for a file dialog: types the path in its file-name box and accepts.</summary>
    Function FileBox(ByVal path As String) As Func(Of Form, Boolean)
        Return Function(f As Form)
                   Dim name As ComboBox = Controls(f).OfType(Of ComboBox)().FirstOrDefault(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
                   If name Is Nothing OrElse f.AcceptButton Is Nothing Then Return False
                   name.Text = path
                   Press(f, CType(f.AcceptButton, Button).Text)
                   Return True
               End Function
    End Function

    ''' <summary>Clicks the button with this text once the current step has returned.</summary>
    Sub Press(ByVal f As Form, ByVal text As String)
        Dim b As Button = Controls(f).OfType(Of Button)().First(Function(c) c.Text.Replace("&", "") = text)
        f.BeginInvoke(New MethodInvoker(AddressOf b.PerformClick))
    End Sub

    ''' <summary>Clicks a control that has no PerformClick, such as a picture box.</summary>
    Sub ClickOn(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>Mono's message box keeps its text in a private field; Nothing for other forms.</summary>
    Function BoxText(ByVal f As Form) As String
        Dim field As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return If(field Is Nothing, Nothing, CStr(field.GetValue(f)))
    End Function

    Function Controls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Controls(c)))
    End Function
End Module
