<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Shared test helpers. The assembly attribute above runs tests one at a time because they share
''' the registry key, database rows and default form instances.
''' </summary>
Module Ayuda
    Public Const BELTAZO As String = "HKEY_CURRENT_USER\Software\BELTAZO"

    ''' <summary>
    ''' Setting a form here to Nothing disposes it, and the next access creates a new instance that
    ''' runs Load again.
    ''' </summary>
    Function Formularios() As Global.DorvaDex.My.MyProject.MyForms
        Return Global.DorvaDex.My.MyProject.Forms
    End Function

    Function Sql(texto As String) As Object
        ' Each call uses its own connection, which Using closes even though Return leaves the
        ' block. ExecuteScalar gives the first column of the first row, so count(*) comes back as
        ' a Long.
        Using bbdd As New MySqlConnection("server=db.example;user id=track;password=<password>;database=rfactor_control")
            bbdd.Open()
            Return New MySqlCommand(texto, bbdd).ExecuteScalar()
        End Using
    End Function

    ' Answers each modal window (InputBox, MsgBox, Form3, the folder dialog) that opens, in turn: its text box, list or folder tree takes the answer, then, unless that closed it, its accept or first button.
    Sub Responder(ParamArray respuestas As String())
        Dim cola As New Queue(Of String)(respuestas)
        ' A Forms timer ticks on the UI thread, so it fires while the code under test waits inside
        ' ShowDialog.
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               ' A tick with no visible modal form does nothing and keeps the
                               ' answer queued.
                               Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Modal AndAlso x.Visible)
                               If f Is Nothing Then Exit Sub
                               Dim texto = cola.Dequeue()
                               For Each caja In f.Controls.OfType(Of TextBox)()
                                   caja.Text = texto
                               Next
                               For Each lista In f.Controls.OfType(Of ListBox)()
                                   lista.SelectedItem = texto
                               Next
                               For Each arbol In f.Controls.OfType(Of TreeView)()
                                   ' The folder dialog's tree is reached through private fields to
                                   ' set its chosen path, and OK then closes it.
                                   Dim dialogo = arbol.GetType.GetField("parentDialog", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(arbol)
                                   dialogo.GetType.GetField("selectedPath", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(dialogo, texto)
                                   f.DialogResult = DialogResult.OK
                               Next
                               ' Falls back to the first button when the form has no AcceptButton;
                               ' an empty answer therefore just dismisses a message box.
                               If f.DialogResult = DialogResult.None Then Call If(f.AcceptButton, f.Controls.OfType(Of Button)().First()).PerformClick()
                               ' Stopping after the last answer keeps Dequeue from running on an
                               ' empty queue.
                               If cola.Count = 0 Then t.Dispose()
                           End Sub
        t.Start()
    End Sub

    Sub Pulsar(formulario As Form, manejador As String)
        ' Calls a private event handler by name with no sender or arguments, as a click would,
        ' without the control.
        formulario.GetType.GetMethod(manejador, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(formulario, {Nothing, Nothing})
    End Sub

    Sub Esperar(hasta As Func(Of Boolean), Optional segundos As Integer = 20)
        Dim fin = Date.Now.AddSeconds(segundos)
        ' Pumps messages every 50 ms until the condition holds or the time runs out, then returns
        ' silently, so the caller's asserts report the failure.
        Do Until hasta() OrElse Date.Now > fin
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
    End Sub
End Module
