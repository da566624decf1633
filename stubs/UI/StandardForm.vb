' Stand-in for the framework's maintenance form, written from its callers (Form1 and
' MaintenanceFormToolStrip): it acts on the business objects whose ParentContainer it is.
Namespace UI.Windows.Forms

    Public Class StandardForm
        Inherits Form

        ''' <summary>
        ''' The business objects whose ParentContainer this form is, in the order they were set.
        ''' </summary>
        Friend ReadOnly BusinessObjects As New List(Of BusinessLayer)

        Public Property PrimaryBusinessObject() As BusinessLayer
        Public Property FocusControlOnAdd() As Control
        Public Property FocusControlOnEdit() As Control
        Public Property IncludeInFormAddType() As IncludeInFormTypeOptions
        Public Property IncludeInFormEditType() As IncludeInFormTypeOptions
        Public Property IncludeInFormUndoType() As IncludeInFormTypeOptions
        Public Property IncludeInFormDeleteType() As IncludeInFormTypeOptions

        ''' <summary>
        ''' True while any of its business objects is being added or edited.
        ''' </summary>
        Public ReadOnly Property IsEditing() As Boolean
            Get
                Return BusinessObjects.Exists(Function(bo) bo.EditingState <> BusinessEditingState.Idle)
            End Get
        End Property

        Public Sub Add()
            BusinessObjects.FindAll(Function(b) b.IncludeInFormAdd).ForEach(Sub(bo) bo.Add())
            If FocusControlOnAdd IsNot Nothing Then FocusControlOnAdd.Focus()
        End Sub

        Public Sub Edit()
            BusinessObjects.FindAll(Function(b) b.IncludeInFormEdit).ForEach(Sub(bo) bo.Edit())
            If FocusControlOnEdit IsNot Nothing Then FocusControlOnEdit.Focus()
        End Sub

        ''' <summary>
        ''' Saves those being added or edited, parents first; shows the broken rules that stop a save.
        ''' </summary>
        Public Function Save() As Boolean
            For Each bo As BusinessLayer In BusinessObjects.FindAll(Function(b) b.EditingState <> BusinessEditingState.Idle).OrderBy(Function(b) b.ParentBusinessObject IsNot Nothing)
                If Not bo.Save() Then
                    MessageBox.Show(Me, String.Join(Environment.NewLine, bo.BrokenRules), Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            Next
            Return True
        End Function

        Public Sub Undo()
            BusinessObjects.FindAll(Function(b) b.IncludeInFormUndo).ForEach(Sub(bo) bo.Undo())
        End Sub

        Public Sub Delete()
            BusinessObjects.FindAll(Function(b) b.IncludeInFormDelete).ForEach(Sub(bo) bo.DeleteCurrentRow())
        End Sub

        Public Sub Navigate(ByVal move As Action(Of BusinessLayer))
            BusinessObjects.FindAll(Function(b) b.IncludeInFormNavigate).ForEach(move)
        End Sub

    End Class

End Namespace
