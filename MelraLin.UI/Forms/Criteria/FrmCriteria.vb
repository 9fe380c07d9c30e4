' Edits one query criterion in a Windows form. The caller registers the selectable fields with
' their value types, and the form lists them. It offers only the operators that fit the chosen
' field's type, and it shows a matching parameter editor in a property grid. Choosing an operator
' can replace the criterion with one of a different generic type, and
' CriteriaObjectReferenceChanged is raised just before that swap. The LoadingEntity flag keeps the
' combo-box handlers quiet while LoadEntity pushes the criterion into the controls. Saving
' validates and stores the parameters, then raises CriteriaSaved.
Imports MelraLin.Domain

Namespace Forms.Criteria
Public Class FrmCriteria


#Region "Events"
    Public Event CriteriaSaved(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event CriteriaObjectReferenceChanged(ByVal sender As Object, ByVal e As System.EventArgs)
#End Region
#Region "Members"
    ''' <summary>
    ''' True only while LoadEntity runs, so the SelectedIndexChanged handlers fired by DataSource or
    ''' SelectedItem changes do not write back into the criterion.
    ''' </summary>
    Private LoadingEntity As Boolean
    ''' <summary>
    ''' Maps the localized operator text shown in CmbOperator to its enum value; LoadOperators
    ''' rebuilds it whenever the field changes.
    ''' </summary>
    Private OperatorsMap As New Dictionary(Of String, MelraLin.Domain.Enums.Operators)
    ''' <summary>
    ''' Maps a field's localized caption to the lambda expression string that is stored in the
    ''' criterion's Field.
    ''' </summary>
    Private FieldMap As New Dictionary(Of String, String)
    ''' <summary>
    ''' Keyed by the same localized caption as FieldMap; the operator logic finds the field type by
    ''' localizing Criteria.Field, so an unregistered field raises KeyNotFoundException there.
    ''' </summary>
    Private FieldTypeMap As New Dictionary(Of String, Type)
    ''' <summary>
    ''' The editor shown in PrgParameters, chosen by LoadQueryParameters; Nothing when the operator
    ''' needs no value.
    ''' </summary>
    Private ParameterSet As MelraLin.UI.Forms.Criteria.ParameterSets.ParameterSet

    ''' <summary>
    ''' Stores an expression string, not a caption; LoadEntity applies it only when the criterion
    ''' has no field yet.
    ''' </summary>
    Private _defaultField As String
#End Region

    ''' <summary>
    ''' With no criterion passed, the form starts with a new string criterion and the field combo
    ''' stays enabled.
    ''' </summary>
    Public Sub New()
        Call Me.New(Nothing)
    End Sub
    ''' <summary>
    ''' An existing criterion keeps its field, so only its operator and parameters can change;
    ''' LoadFields fills CmbField before LoadEntity tries to select an item in it.
    ''' </summary>
    Public Sub New(ByVal ent As MelraLin.Domain.Query.Critirea)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        If ent IsNot Nothing Then
            Me.CmbField.Enabled = False
        Else
            ent = New MelraLin.Domain.Query.Critirea(Of String)
        End If
        LoadFields()
        Me.Criteria = ent
        Call LoadEntity()
    End Sub

    ''' <summary>
    ''' Setting this does not refresh the controls, which is why NewEntity calls LoadEntity after
    ''' replacing the criterion.
    ''' </summary>
    Public Property Criteria() As MelraLin.Domain.Query.Critirea
        Get
            Return _Criteria
        End Get
        Set(ByVal value As MelraLin.Domain.Query.Critirea)
            _Criteria = value
        End Set
    End Property
    Private _Criteria As MelraLin.Domain.Query.Critirea



    Public Sub OnCriteriaSaved()
        RaiseEvent CriteriaSaved(Me, New System.EventArgs())
    End Sub
    Public Sub OnCriteriaObjectReferenceChanged()
        RaiseEvent CriteriaObjectReferenceChanged(Me, New System.EventArgs())
    End Sub


    ''' <summary>
    ''' Replaces the criterion with an empty string criterion and unlocks field choice so a fresh
    ''' condition can be built.
    ''' </summary>
    Protected Sub NewEntity()

        Me.CmbField.Enabled = True
        Me.Criteria = New Domain.Query.Critirea(Of String)
        Call LoadEntity()
    End Sub

    ''' <summary>
    ''' Returns False and leaves the form open when the shown parameter editor fails validation;
    ''' with no editor (NULL or NOT_NULL), saving always succeeds. On success the field is locked,
    ''' matching the constructor's handling of an existing criterion.
    ''' </summary>
    Protected Function SaveEntity() As Boolean
        Dim IsValid = True
        If Me.PrgParameters.SelectedObject IsNot Nothing Then


            IsValid = ParameterSet.Validate

            If IsValid Then
                ParameterSet.SaveParameters()
            End If

        End If
        If IsValid Then
            Me.CmbField.Enabled = False
            Me.OnCriteriaSaved()
            Return True
        End If
        Return False
    End Function

    Protected Sub RefreshEntity()

        Call LoadEntity()

    End Sub

    Protected Sub LoadEntity()
        LoadEntity(True)
    End Sub

    ''' <summary>
    ''' Steps run in order: apply the default field, rebuild operators for that field's type, build
    ''' the parameter editor, then select both combos by localized text. For example, a Boolean
    ''' field yields only EQUALS and NOT_EQUALS.
    ''' </summary>
    Protected Sub LoadEntity(ByVal ReloadOperators As Boolean)
        LoadingEntity = True

        ' A criterion without a field would make the FieldTypeMap lookups in LoadOperators fail,
        ' so the default is filled in first.
        If Me.Criteria.Field() Is Nothing Then
            Me.Criteria.Field(_defaultField)
        End If
        If ReloadOperators Then
            LoadOperators()
        End If
        LoadQueryParameters()

        Me.CmbOperator.SelectedItem = MelraLin.UI.Common.Helpers.EnumHelper.GetLocalizedEnumString(Me.Criteria.Operator)
        Me.CmbField.SelectedItem = MelraLin.UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Me.Criteria.Field)

        LoadingEntity = False
    End Sub

    ''' <summary>
    ''' The localized caption is the key in both maps, so registering the same caption twice throws
    ''' from Dictionary.Add; fields added after LoadFields has run do not appear until it runs
    ''' again.
    ''' </summary>
    Public Sub AddField(Of P, Q)(ByVal expr As System.Linq.Expressions.Expression(Of Func(Of P, Q)),
                                 ByVal type As System.Type)
        FieldMap.Add(MelraLin.UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(expr), MelraLin.Domain.Helpers.HelperLamda.GetLamdaExpressionString(expr))
        FieldTypeMap.Add(MelraLin.UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(expr), type)
    End Sub

    Friend Sub DefaultField(Of P, Q)(ByVal expr As System.Linq.Expressions.Expression(Of Func(Of P, Q)))
        _defaultField = MelraLin.Domain.Helpers.HelperLamda.GetLamdaExpressionString(expr)

    End Sub

    ''' <summary>
    ''' Copies the keys into a new list, so the combo shows a snapshot of FieldMap at call time.
    ''' </summary>
    Friend Overridable Sub LoadFields()
        Me.CmbField.DataSource = Me.FieldMap.Keys.ToList
    End Sub

    ''' <summary>
    ''' Builds the operator list from the field type. A String field gets EQUALS, NOT_EQUALS, NULL,
    ''' NOT_NULL, LIKE, NOT_LIKE, IN and NOT_IN (eight). An Integer field gets EQUALS, NOT_EQUALS,
    ''' NULL, NOT_NULL and four comparisons. A Date field gets EQUALS, NOT_EQUALS, NULL, NOT_NULL,
    ''' Between and the three relative date operators.
    ''' </summary>
    Private Sub LoadOperators()

        ' Cleared first because the Add calls below throw on a key that is already present.
        Me.OperatorsMap.Clear()

        Me.OperatorsMap.Add(MelraLin.UI.Common.Helpers.EnumHelper.GetLocalizedEnumString(Domain.Enums.Operators.EQUALS), Domain.Enums.Operators.EQUALS)
        Me.OperatorsMap.Add(MelraLin.UI.Common.Helpers.EnumHelper.GetLocalizedEnumString(Domain.Enums.Operators.NOT_EQUALS), Domain.Enums.Operators.NOT_EQUALS)

        ' Every type except Boolean can be tested for null.
        If FieldTypeMap(MelraLin.UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Me.Criteria.Field)) IsNot GetType(Boolean) Then
            Me.OperatorsMap.Add(MelraLin.UI.Common.Helpers.EnumHelper.GetLocalizedEnumString(Domain.Enums.Operators.NULL), Domain.Enums.Operators.NULL)
            Me.OperatorsMap.Add(MelraLin.UI.Common.Helpers.EnumHelper.GetLocalizedEnumString(Domain.Enums.Operators.NOT_NULL), Domain.Enums.Operators.NOT_NULL)
        End If

        If FieldTypeMap(MelraLin.UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Me.Criteria.Field)) Is GetType(String) Then
            Me.OperatorsMap.Add(MelraLin.UI.Common.Helpers.EnumHelper.GetLocalizedEnumString(Domain.Enums.Operators.LIKE), Domain.Enums.Operators.LIKE)
            Me.OperatorsMap.Add(MelraLin.UI.Common.Helpers.EnumHelper.GetLocalizedEnumString(Domain.Enums.Operators.NOT_LIKE), Domain.Enums.Operators.NOT_LIKE)
        End If

        If FieldTypeMap(MelraLin.UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Me.Criteria.Field)) Is GetType(Integer) Then
            Me.OperatorsMap.Add(MelraLin.UI.Common.Helpers.EnumHelper.GetLocalizedEnumString(Domain.Enums.Operators.GREATHER_THEN), Domain.Enums.Operators.GREATHER_THEN)
            Me.OperatorsMap.Add(MelraLin.UI.Common.Helpers.EnumHelper.GetLocalizedEnumString(Domain.Enums.Operators.LESSER_THEN), Domain.Enums.Operators.LESSER_THEN)
            Me.OperatorsMap.Add(MelraLin.UI.Common.Helpers.EnumHelper.GetLocalizedEnumString(Domain.Enums.Operators.GREATHER_THEN_EQUALS), Domain.Enums.Operators.GREATHER_THEN_EQUALS)
            Me.OperatorsMap.Add(MelraLin.UI.Common.Helpers.EnumHelper.GetLocalizedEnumString(Domain.Enums.Operators.LESSER_THEN_EQUALS), Domain.Enums.Operators.LESSER_THEN_EQUALS)
        End If

        If FieldTypeMap(MelraLin.UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Me.Criteria.Field)) Is GetType(Date) Then
            Me.OperatorsMap.Add(MelraLin.UI.Common.Helpers.EnumHelper.GetLocalizedEnumString(Domain.Enums.Operators.Between), Domain.Enums.Operators.Between)
            Me.OperatorsMap.Add(MelraLin.UI.Common.Helpers.EnumHelper.GetLocalizedEnumString(Domain.Enums.Operators.DATE_PAST), Domain.Enums.Operators.DATE_PAST)
            Me.OperatorsMap.Add(MelraLin.UI.Common.Helpers.EnumHelper.GetLocalizedEnumString(Domain.Enums.Operators.DATE_COMING), Domain.Enums.Operators.DATE_COMING)
            Me.OperatorsMap.Add(MelraLin.UI.Common.Helpers.EnumHelper.GetLocalizedEnumString(Domain.Enums.Operators.DATE_PAST_OR_COMING), Domain.Enums.Operators.DATE_PAST_OR_COMING)
        End If
        If FieldTypeMap(MelraLin.UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Me.Criteria.Field)) Is GetType(String) Then
            Me.OperatorsMap.Add(MelraLin.UI.Common.Helpers.EnumHelper.GetLocalizedEnumString(Domain.Enums.Operators.IN), Domain.Enums.Operators.IN)
            Me.OperatorsMap.Add(MelraLin.UI.Common.Helpers.EnumHelper.GetLocalizedEnumString(Domain.Enums.Operators.NOT_IN), Domain.Enums.Operators.NOT_IN)
        End If
        ' Replacing the DataSource can change the selection and fire
        ' CmbOperator_SelectedIndexChanged, which acts only when LoadingEntity is False.
        Me.CmbOperator.DataSource = Me.OperatorsMap.Keys.ToList

    End Sub

    ''' <summary>
    ''' Picks the editor class from the criterion's generic type and its operator. The Integer
    ''' branch also covers the relative date operators, because OperatorChanged stores those
    ''' Date-field conditions as integer criteria. A combination with no matching Case leaves
    ''' ParameterSet as it was.
    ''' </summary>
    Private Sub LoadQueryParameters()


        ' Null tests carry no value, so there is nothing to edit, and SaveEntity skips validation.
        If Me.Criteria.Operator = Domain.Enums.Operators.NULL Or Me.Criteria.Operator = Domain.Enums.Operators.NOT_NULL Then
            Me.ParameterSet = Nothing

        Else


            If TypeOf (Me.Criteria) Is Domain.Query.Critirea(Of String) Then

                Select Case Me.Criteria.Operator
                    Case Domain.Enums.Operators.EQUALS, Domain.Enums.Operators.NOT_EQUALS
                        Me.ParameterSet = New MelraLin.UI.Forms.Criteria.ParameterSets.StringGeneral(Me.Criteria)
                    Case Domain.Enums.Operators.LIKE, Domain.Enums.Operators.NOT_LIKE
                        Me.ParameterSet = New MelraLin.UI.Forms.Criteria.ParameterSets.StringLike(Me.Criteria)
                    Case Domain.Enums.Operators.IN, Domain.Enums.Operators.NOT_IN
                        Me.ParameterSet = New MelraLin.UI.Forms.Criteria.ParameterSets.StringIn(Me.Criteria)
                End Select
            ElseIf TypeOf (Me.Criteria) Is Domain.Query.Critirea(Of Integer) Then

                Select Case Me.Criteria.Operator
                    Case Domain.Enums.Operators.EQUALS, Domain.Enums.Operators.NOT_EQUALS, Domain.Enums.Operators.GREATHER_THEN, Domain.Enums.Operators.GREATHER_THEN_EQUALS, Domain.Enums.Operators.LESSER_THEN, Domain.Enums.Operators.LESSER_THEN_EQUALS
                        Me.ParameterSet = New MelraLin.UI.Forms.Criteria.ParameterSets.IntegerGeneral(Me.Criteria)
                    Case Domain.Enums.Operators.Between
                        Me.ParameterSet = New MelraLin.UI.Forms.Criteria.ParameterSets.IntegerBetween(Me.Criteria)
                    Case Domain.Enums.Operators.DATE_PAST_OR_COMING
                        Me.ParameterSet = New MelraLin.UI.Forms.Criteria.ParameterSets.DatePastAndComing(Me.Criteria)
                    Case Domain.Enums.Operators.DATE_COMING, Domain.Enums.Operators.DATE_PAST
                        Me.ParameterSet = New MelraLin.UI.Forms.Criteria.ParameterSets.DateDays(Me.Criteria)
                End Select

            ElseIf TypeOf (Me.Criteria) Is Domain.Query.Critirea(Of Date) Then

                Select Case Me.Criteria.Operator
                    Case Domain.Enums.Operators.EQUALS, Domain.Enums.Operators.NOT_EQUALS, Domain.Enums.Operators.GREATHER_THEN, Domain.Enums.Operators.GREATHER_THEN_EQUALS, Domain.Enums.Operators.LESSER_THEN, Domain.Enums.Operators.LESSER_THEN_EQUALS
                        Me.ParameterSet = New MelraLin.UI.Forms.Criteria.ParameterSets.DateGeneral(Me.Criteria)
                    Case Domain.Enums.Operators.Between
                        Me.ParameterSet = New MelraLin.UI.Forms.Criteria.ParameterSets.DateBetween(Me.Criteria)
                End Select
            ElseIf TypeOf (Me.Criteria) Is Domain.Query.Critirea(Of Boolean) Then

                Select Case Me.Criteria.Operator
                    Case Domain.Enums.Operators.EQUALS, Domain.Enums.Operators.NOT_EQUALS
                        Me.ParameterSet = New MelraLin.UI.Forms.Criteria.ParameterSets.BooleanGeneral(Me.Criteria)
                End Select

            End If


        End If
        Me.PrgParameters.SelectedObject = Me.ParameterSet
    End Sub

    ''' <summary>
    ''' Only the operator list changes here; the criterion's generic type is adjusted later, when an
    ''' operator is chosen.
    ''' </summary>
    Private Sub FieldChanged()

        LoadOperators()

    End Sub

    ''' <summary>
    ''' Makes the criterion's generic type match the field type and operator. Field and Operator are
    ''' captured before any swap because the new object starts empty. Example: a Date field with
    ''' DATE_PAST becomes a Critirea(Of Integer) with the same field and DATE_PAST, and
    ''' LoadQueryParameters then picks DateDays.
    ''' </summary>
    Private Sub OperatorChanged()


        If Me.Criteria IsNot Nothing Then


            Dim CriteriaType As System.Type = Me.FieldTypeMap(MelraLin.UI.Common.Helpers.EntityHelper.GetLocalizedEntityString(Me.Criteria.Field))
            Dim criteriaChanged As Boolean = False

            Dim Field As String = Me.Criteria.Field
            Dim [Operator] As Domain.Enums.Operators = Me.Criteria.Operator
            Dim Par As Object = Me.Criteria

            ' The event is raised before Me.Criteria is reassigned, so a listener that reads
            ' Criteria at that moment still sees the old object.
            If CriteriaType Is GetType(String) And Not TypeOf (Me.Criteria) Is Domain.Query.Critirea(Of String) Then
                OnCriteriaObjectReferenceChanged()
                Me.Criteria = New Domain.Query.Critirea(Of String)
                criteriaChanged = True
            End If
            If CriteriaType Is GetType(Integer) And Not TypeOf (Me.Criteria) Is Domain.Query.Critirea(Of Integer) Then
                OnCriteriaObjectReferenceChanged()
                Me.Criteria = New Domain.Query.Critirea(Of Integer)
                criteriaChanged = True

            End If
            ' Relative date operators take a whole-number parameter and so use an integer
            ' criterion; this branch has no type check, so each such selection creates a fresh
            ' object even when the criterion is already an integer criterion.
            If CriteriaType Is GetType(Date) Then
                If [Operator] = Domain.Enums.Operators.DATE_PAST Or [Operator] = Domain.Enums.Operators.DATE_COMING Or [Operator] = Domain.Enums.Operators.DATE_PAST_OR_COMING Then
                    OnCriteriaObjectReferenceChanged()
                    Me.Criteria = New Domain.Query.Critirea(Of Integer)
                    criteriaChanged = True
                Else
                    If Not TypeOf (Me.Criteria) Is Domain.Query.Critirea(Of Date) Then
                        OnCriteriaObjectReferenceChanged()
                        Me.Criteria = New Domain.Query.Critirea(Of Date)
                        criteriaChanged = True
                    End If
                End If
            End If
            If CriteriaType Is GetType(Boolean) And Not TypeOf (Me.Criteria) Is Domain.Query.Critirea(Of Boolean) Then
                OnCriteriaObjectReferenceChanged()
                Me.Criteria = New Domain.Query.Critirea(Of Boolean)
                criteriaChanged = True
            End If
            ' Copies the captured field and operator onto the replacement so the choice the user
            ' just made is not lost.
            If criteriaChanged Then
                Me.Criteria.Field(Field)
                Me.Criteria.Operator = [Operator]
            End If


            Call Me.LoadQueryParameters()


        End If
    End Sub

#Region "Event Handlers"

    ''' <summary>
    ''' Ctrl+Shift+S saves and starts a new criterion, Ctrl+S saves and closes, and Ctrl+N starts a
    ''' new one whether or not Shift is held.
    ''' </summary>
    Private Sub FrmEntity_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        'Check default short cuts.

        If e.Shift And e.Control And e.KeyCode = Keys.S Then
            '' Save and new!
            Call TlbEntityBaseSaveAndNew_Click(Me, New System.EventArgs)
        ElseIf Not e.Shift And e.Control And e.KeyCode = Keys.S Then
            '' Save
            Call TlbEntityBaseSave_Click(Me, New System.EventArgs)
        ElseIf e.Control And e.KeyCode = Keys.N Then
            '' New
            Call TlbEntityBaseNew_Click(Me, New System.EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' SelectedItem can be Nothing briefly while the DataSource is being replaced; the operator is
    ''' written before OperatorChanged, which reads it from the criterion.
    ''' </summary>
    Private Sub CmbOperator_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbOperator.SelectedIndexChanged
        If LoadingEntity = False And Me.Criteria IsNot Nothing Then

            If Me.CmbOperator.SelectedItem Is Nothing Then
                Exit Sub
            End If
            Me.Criteria.Operator = OperatorsMap.Item(Me.CmbOperator.SelectedItem)
            Me.OperatorChanged()
        End If

    End Sub

    ''' <summary>
    ''' Stores the expression string, not the caption, in the criterion, then rebuilds the operators
    ''' for the new field's type.
    ''' </summary>
    Private Sub CmbField_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbField.SelectedIndexChanged
        If LoadingEntity = False And Me.Criteria IsNot Nothing Then


            If Me.CmbField.SelectedItem Is Nothing Then
                Exit Sub
            End If
            If FieldMap.ContainsKey(Me.CmbField.SelectedItem) Then


                Me.Criteria.Field(FieldMap.Item(Me.CmbField.SelectedItem))
                Me.FieldChanged()

            End If
        End If

    End Sub

    ''' <summary>
    ''' The form closes only when SaveEntity succeeds, so a validation failure keeps the user's
    ''' input on screen.
    ''' </summary>
    Private Sub TlbEntityBaseSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TlbEntityBaseSave.Click
        If SaveEntity() Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the operator list and parameter editor from the current criterion without saving.
    ''' </summary>
    Private Sub TlbEntityBaseRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Call RefreshEntity()

    End Sub

    ''' <summary>
    ''' The new criterion is created only after a successful save; a failed save keeps the current
    ''' one.
    ''' </summary>
    Private Sub TlbEntityBaseSaveAndNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlbEntityBaseSaveAndNew.Click
        If SaveEntity() Then
            Call NewEntity()
        End If
    End Sub

    ''' <summary>
    ''' Starts over without saving or validating the current criterion.
    ''' </summary>
    Private Sub TlbEntityBaseNew_Click(sender As System.Object, e As System.EventArgs) Handles TlbEntityBaseNew.Click
        Call NewEntity()
    End Sub

#End Region

End Class
End Namespace
