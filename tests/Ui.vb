Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs each test body on one WinForms thread (the program's default form instances belong to the
''' thread that made them) and answers the message boxes the program raises, recording their texts.
''' </summary>
Public Module Ui
    Private ReadOnly work As New BlockingCollection(Of Action)
    Private ReadOnly gate As New Object
    Private uiThread As Thread
    Private WithEvents closer As System.Windows.Forms.Timer
    Private ReadOnly failures As New List(Of Exception)

    ''' <summary>The texts of the message boxes shown since the last Run began.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>Answers for the next Yes/No or OK/Cancel boxes, in order; OK-only boxes take OK.</summary>
    Public ReadOnly Answers As New Queue(Of DialogResult)
    ''' <summary>What to do with the next modal forms (other than message boxes) that open, in order.</summary>
    Public ReadOnly Dialogs As New Queue(Of Action(Of Form))
    ''' <summary>Answers for the next file dialogs (a path) and input boxes (a text), in order; "" or none cancels.</summary>
    Public ReadOnly Inputs As New Queue(Of String)

    Public Sub Run(ByVal body As Action)
        SyncLock gate
            If uiThread Is Nothing Then
                uiThread = New Thread(AddressOf UiLoop)
                uiThread.SetApartmentState(ApartmentState.STA)
                uiThread.IsBackground = True
                uiThread.Start()
            End If
        End SyncLock
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEvent(False)
        work.Add(Sub()
                     Messages.Clear()
                     Answers.Clear()
                     Dialogs.Clear()
                     Inputs.Clear()
                     failures.Clear()
                     Try
                         body()
                         If failures.Count > 0 Then failure = failures(0)
                     Catch ex As Exception
                         failure = ex
                     Finally
                         done.Set()
                     End Try
                 End Sub)
        done.WaitOne()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Private Sub UiLoop()
        closer = New System.Windows.Forms.Timer With {.Interval = 50, .Enabled = True}
        AddHandler Application.ThreadException, Sub(s, e) failures.Add(e.Exception)
        For Each item In work.GetConsumingEnumerable()
            item()
        Next
    End Sub

    Private Sub closer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles closer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType.Name = "MessageBoxForm" AndAlso f.Visible Then
                Messages.Add(CStr(f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                Dim buttons = CType(f.GetType.GetField("msgbox_buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), MessageBoxButtons)
                f.DialogResult = If(buttons = MessageBoxButtons.OK OrElse Answers.Count = 0, DialogResult.OK, Answers.Dequeue())
            ElseIf f.Visible AndAlso (f.GetType.Name = "DialogForm" OrElse f.GetType Is GetType(Form) AndAlso f.Controls.OfType(Of TextBox).Any) Then
                Dim text = If(Inputs.Count = 0, "", Inputs.Dequeue())
                Dim owner = f.GetType.GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance)
                If f.GetType Is GetType(Form) Then ' an input box
                    f.Controls.OfType(Of TextBox).First.Text = text
                    f.Controls.OfType(Of Button).First(Function(b) b.Text = If(text = "", "Cancel", "OK")).PerformClick()
                Else ' a file dialog
                    Dim field = Function(name As String) GetType(FileDialog).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner.GetValue(f))
                    CType(field("fileNameComboBox"), ComboBox).Text = text
                    CType(field(If(text = "", "cancelButton", "openSaveButton")), Button).PerformClick()
                End If
            ElseIf f.Modal AndAlso f.Visible AndAlso Dialogs.Count > 0 Then
                Dialogs.Dequeue()(f)
            End If
        Next
    End Sub

    ''' <summary>Raises a protected event method of a control (OnClick, OnKeyDown...), as the user's key or mouse would.</summary>
    Public Sub Raise(ByVal c As Control, ByVal method As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {e})
    End Sub

    ''' <summary>Lets the form's pending events run.</summary>
    Public Sub Pump(Optional ByVal milliseconds As Integer = 100)
        Dim until = DateTime.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While DateTime.Now < until
    End Sub
End Module
