Imports System.Reflection

''' <summary>
''' Answers the program's modal dialogs in turn: a message box by the text of the button to press,
''' a file dialog by the file name to type (in the folder the dialog opens in). Records the texts
''' of the message boxes.
''' </summary>
Public NotInheritable Class Dialogs
    Implements IDisposable

    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly mAnswers As Queue(Of String)
    Private WithEvents mTimer As New Timer With {.Interval = 150}

    Public Sub New(ByVal ParamArray answers As String())
        mAnswers = New Queue(Of String)(answers)
        mTimer.Start()
    End Sub

    Public ReadOnly Property Pending As Integer
        Get
            Return mAnswers.Count
        End Get
    End Property

    Private Shared Iterator Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        For Each child As Control In parent.Controls
            Yield child
            For Each inner As Control In AllControls(child)
                Yield inner
            Next
        Next
    End Function

    Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mTimer.Tick
        For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If Not frm.Modal OrElse frm.Tag Is Me Then Continue For
            Dim field As FieldInfo = frm.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If field IsNot Nothing Then Messages.Add(CStr(field.GetValue(frm)))
            If mAnswers.Count = 0 Then Continue For
            Dim answer As String = mAnswers.Dequeue()
            frm.Tag = Me
            Dim combo As ComboBox = AllControls(frm).OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
            If combo IsNot Nothing Then
                combo.Text = answer
                answer = If(AllControls(frm).OfType(Of Button)().Any(Function(b) b.Text = "Save"), "Save", "Open")
            End If
            AllControls(frm).OfType(Of Button)().First(Function(b) b.Text = answer).PerformClick()
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mTimer.Dispose()
    End Sub

End Class
