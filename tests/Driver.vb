Imports System.Reflection
Imports System.Threading

' Drives a program started in an application domain of its own, as its user would: a program's form
' is reached on its own thread, and a modal message box or file dialog is answered from outside it.
Public Class Driver
    Inherits MarshalByRefObject

    Const Any As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic

    Private Shared Function Wait(match As Func(Of Form, Boolean)) As Form
        For i = 1 To 400
            Try
                Dim found = Application.OpenForms.Cast(Of Form)().FirstOrDefault(match)
                If found IsNot Nothing Then Return found
            Catch ex As InvalidOperationException
            End Try
            Thread.Sleep(100)
        Next
        Throw New TimeoutException("no such form")
    End Function

    Public Shared Function Find(form As String) As Form
        Return Wait(Function(f) f.Name = form AndAlso f.IsHandleCreated AndAlso CBool(Member(f, "shown_raised")))
    End Function

    Public Function IsOpen(form As String) As Boolean
        Return Application.OpenForms.Cast(Of Form)().Any(Function(f) f.Name = form)
    End Function

    ' Follows a dotted path of members ("PCnumText.Text") from the form, private ones included.
    Private Shared Function Member(target As Object, path As String) As Object
        For Each name In path.Split({"."c}, StringSplitOptions.RemoveEmptyEntries)
            Dim t = target.GetType()
            Do While t.GetProperty(name, Any) Is Nothing AndAlso t.GetField(name, Any) Is Nothing
                t = t.BaseType
            Loop
            Dim p = t.GetProperty(name, Any)
            target = If(p IsNot Nothing, p.GetValue(target), t.GetField(name, Any).GetValue(target))
        Next
        Return target
    End Function

    Public Function Value(form As String, path As String) As Object
        Dim f = Find(form)
        Return f.Invoke(Function() Member(f, path))
    End Function

    Public Sub SetText(form As String, path As String, text As String)
        Dim f = Find(form)
        f.Invoke(Sub() CType(Member(f, path), Control).Text = text)
    End Sub

    ' Calls a method of a part of the form on the form's thread and waits for it.
    Public Function CallOn(form As String, path As String, method As String, ParamArray args() As Object) As Object
        Dim f = Find(form)
        Return f.Invoke(Function() Member(f, path).GetType().GetMethod(method, Any).Invoke(Member(f, path), args))
    End Function

    ' Raises an event of a part of the form, such as "OnClick", without waiting: its handler may open a modal box.
    Public Sub Raise(form As String, path As String, onEvent As String)
        Dim f = Find(form)
        f.BeginInvoke(Sub() Member(f, path).GetType().GetMethod(onEvent, Any).Invoke(Member(f, path), {EventArgs.Empty}))
    End Sub

    Public Sub SelectNode(form As String, tree As String, node As String)
        Dim f = Find(form)
        f.Invoke(Sub()
                     Dim t = CType(Member(f, tree), TreeView)
                     t.SelectedNode = t.Nodes.Find(node, True)(0)
                 End Sub)
    End Sub

    ' Waits until the form's thread has finished what it was doing.
    Public Sub Idle(form As String)
        Find(form).Invoke(New MethodInvoker(AddressOf Done))
    End Sub

    Private Shared Sub Done()
    End Sub

    ' Waits until a modal box has closed and the code that opened it has run on: a call queued behind it returns.
    Private Shared Sub Settle(box As Form)
        Dim rest As Form = Nothing
        For i = 1 To 400
            Try
                If Not Application.OpenForms.Cast(Of Form)().Contains(box) Then
                    rest = Application.OpenForms.Cast(Of Form)().FirstOrDefault()
                    Exit For
                End If
            Catch ex As InvalidOperationException
            End Try
            Thread.Sleep(50)
        Next
        If rest IsNot Nothing Then rest.Invoke(New MethodInvoker(AddressOf Done))
    End Sub

    ' Answers the message box with this caption (any when Nothing) by its button at the index; returns the message.
    Public Function Answer(caption As String, Optional button As Integer = 0) As String
        Dim box = Wait(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso (caption Is Nothing OrElse f.Text = caption))
        Dim text = CStr(Member(box, "msgbox_text"))
        box.Invoke(Sub() CType(Member(box, "buttons"), Button())(button).PerformClick())
        Settle(box)
        Return text
    End Function

    ' Answers the open file dialog: types the file name and presses Save, or presses Cancel when it is Nothing.
    Public Sub SaveAs(fileName As String)
        Dim dialogForm = Wait(Function(f) f.GetType().Name = "DialogForm")
        Dim dialog = Member(dialogForm, "owner")
        dialogForm.Invoke(Sub()
                              If fileName Is Nothing Then
                                  CType(Member(dialog, "cancelButton"), Button).PerformClick()
                              Else
                                  CType(Member(dialog, "fileNameComboBox"), ComboBox).Text = fileName
                                  CType(Member(dialog, "openSaveButton"), Button).PerformClick()
                              End If
                          End Sub)
        Settle(dialogForm)
    End Sub

    Public Sub Quit()
        Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault()
        If f IsNot Nothing Then f.Invoke(Sub() Application.Exit())
    End Sub

    ' The tool tip that a part of the form has been given: the ToolTip is found among its MouseEnter handlers.
    Public Function ToolTipOf(form As String, path As String) As String
        Dim f = Find(form)
        Return CStr(f.Invoke(Function()
                                 Dim part = CType(Member(f, path), Control)
                                 Dim key = GetType(Control).GetField("MouseEnterEvent", Any).GetValue(Nothing)
                                 Dim handlers = CType(Member(part, "Events"), ComponentModel.EventHandlerList)(key)
                                 Dim tip = handlers.GetInvocationList().Select(Function(h) TryCast(h.Target, ToolTip)).Last(Function(t) t IsNot Nothing)
                                 Return tip.ToolTipTitle & ": " & tip.GetToolTip(part)
                             End Function))
    End Function

    Private Shared Function Settings() As Configuration.ApplicationSettingsBase
        Dim settingsType = Assembly.GetEntryAssembly().GetTypes().First(Function(t) t.Name = "MySettings")
        Return CType(settingsType.GetProperty("Default").GetValue(Nothing), Configuration.ApplicationSettingsBase)
    End Function

    ' A setting as saved: read back from the settings file.
    Public Function Setting(name As String) As Object
        Settings().Reload()
        Return Settings()(name)
    End Function

    Public Function RegistryValue(key As String, name As String) As Object
        Return Microsoft.Win32.Registry.GetValue(key, name, Nothing)
    End Function

    Public Sub SetSetting(name As String, value As Object)
        Settings()(name) = value
        Settings().Save()
    End Sub
End Class
