' Base for per-table query objects. Subclasses set the table name and DAL and supply the select
' columns and joins. Criteria go into a BindingList whose ListChanged handler rewrites each new
' field name through the OnCritireaAdded event, so subclasses can qualify names. GetSQL assembles
' SELECT DISTINCT, FROM, joins, WHERE and ORDER BY; while doing so, AddCritiriaSQL writes numbered
' @param_n placeholders and stores a matching SQLiteParameter for each. GetSqlCommand joins text
' and parameters, and GetEntities passes the object to the DAL's Fill.
Imports MelraLin.Domain.Enums
Imports MelraLin.Domain.Helpers
Imports MelraLin.DAL.EntityDALs
Imports MelraLin.Domain.Entities
Imports MelraLin.DAL.Helpers
Imports System.Data.SQLite
Imports MelraLin.Domain.Query
Imports System.Text
Imports System.Data.Common
Imports System.Linq.Expressions
Imports System.ComponentModel

Namespace QueryObjects

    ''' <summary>
    ''' Holds Critirea and add's them to a SQL Command.
    ''' Defines the Object and relations for the Query.
    ''' </summary>
    Public MustInherit Class BaseQueryObject(Of T As EntityBase)

        ''' <summary>
        ''' Declared ByRef so handlers can rewrite e.Field; ValidateFieldName returns whatever Field
        ''' holds after all handlers have run.
        ''' </summary>
        Friend Event OnCritireaAdded(ByVal sender As Object, ByRef e As MelraLin.Domain.Query.CritireaFieldEventArgs)

        Friend MustOverride Function GetSelectSQL() As StringBuilder
        Friend MustOverride Function GetJoinSQL() As StringBuilder

        ''' <summary>
        ''' Maps operators to SQL keywords. DATE_COMING and DATE_PAST map to BETWEEN, but
        ''' AddCritiriaSQL writes their SQL itself, and DATE_PAST_OR_COMING needs no entry because
        ''' its case never looks one up. An operator without an entry that reaches the default case
        ''' throws KeyNotFoundException.
        ''' </summary>
        Private OperatorsMap As New Dictionary(Of Operators, String)
        Private _tablename As String
        ''' <summary>
        ''' Because the field is WithEvents, the ListChanged handler follows the list: assigning a
        ''' new list through Criterea moves the handler to it.
        ''' </summary>
        Private WithEvents _critrea As New BindingList(Of Critirea)
        ''' <summary>
        ''' Filled by AddCritiriaSQL while GetSQL runs and read back by GetParams, so the SQL text
        ''' must be built before the parameters are taken.
        ''' </summary>
        Private _parameters As New List(Of SQLiteParameter)
        Private _additionalJoins As StringBuilder

        Public Sub New()

            OperatorsMap.Add(Operators.EQUALS, "=")
            OperatorsMap.Add(Operators.NOT_EQUALS, "<>")
            OperatorsMap.Add(Operators.NULL, "IS NULL")
            OperatorsMap.Add(Operators.NOT_NULL, "IS NOT NULL")
            OperatorsMap.Add(Operators.LESSER_THEN, "<")
            OperatorsMap.Add(Operators.LESSER_THEN_EQUALS, "<=")
            OperatorsMap.Add(Operators.GREATHER_THEN, ">")
            OperatorsMap.Add(Operators.GREATHER_THEN_EQUALS, ">=")
            OperatorsMap.Add(Operators.Between, "BETWEEN")
            OperatorsMap.Add(Operators.Like, "LIKE")
            OperatorsMap.Add(Operators.NOT_LIKE, "NOT LIKE")
            OperatorsMap.Add(Operators.In, "IN")
            OperatorsMap.Add(Operators.NOT_IN, "NOT IN")
            OperatorsMap.Add(Operators.DATE_COMING, "BETWEEN")
            OperatorsMap.Add(Operators.DATE_PAST, "BETWEEN")

        End Sub

        Property Tablename() As String
            Get
                Return _tablename
            End Get
            Set(ByVal value As String)
                _tablename = value
            End Set
        End Property

        Property Criterea() As BindingList(Of Critirea)
            Get
                Return _critrea
            End Get
            Set(ByVal value As BindingList(Of Critirea))
                _critrea = value
            End Set
        End Property

        Private Property Parameters() As List(Of SQLiteParameter)
            Get
                Return _parameters
            End Get
            Set(ByVal value As List(Of SQLiteParameter))
                _parameters = value
            End Set
        End Property

        Friend Property DAL() As BaseDAL(Of T)

        Friend Property AdditionalJoins() As StringBuilder
            Get
                Return _additionalJoins
            End Get
            Set(ByVal value As StringBuilder)
                _additionalJoins = value
            End Set
        End Property

        Private _sortOrder As ListSortDirection
        Property SortOrder() As ListSortDirection
            Get
                Return _sortOrder
            End Get
            Set(ByVal value As ListSortDirection)
                _sortOrder = value
            End Set
        End Property

        ''' <summary>
        ''' Set the column to sort on
        ''' </summary>
        ''' <param name="expr"></param>
        Public Sub SortColumn(ByVal expr As Expression(Of Func(Of T, Object)))

            Dim sort As String = HelperLamda.GetLamdaExpressionString(expr)
            SortColumn(sort)

        End Sub

        Public Sub SortColumn(ByVal cln As EntityColumns)
            ' Comparing an enum to Nothing tests for its zero value, so the zero member is
            ' rejected too.
            If cln = Nothing Then Throw New NullReferenceException
            Dim f = HelperColumn.GetInstance.GetDatabaseFieldByColumn(cln)
            If f Is Nothing OrElse String.IsNullOrEmpty(f) Then Throw New NullReferenceException("Given column is not valid")
            SortColumn(f)
        End Sub

        Private _sortColumn As String
        Public Sub SortColumn(ByVal f As String)
            If f Is Nothing Then Throw New NullReferenceException
            ' Every sort name goes through ValidateFieldName, so subclasses qualify it the same
            ' way as criterion fields.
            _sortColumn = ValidateFieldName(f)
        End Sub

        Public Function SortColumn() As String
            Return _sortColumn
        End Function

        ''' <summary>
        ''' Build the SQL string
        ''' </summary>
        Public Function GetSQL() As String

            ' Parts are appended in a fixed order: SELECT DISTINCT, subclass columns, FROM table,
            ' subclass joins, extra joins, WHERE, then ORDER BY. For example, one EQUALS criterion
            ' on [Addresses].City with ascending sort ends in WHERE [Addresses].City = @param_0
            ' ORDER BY [Addresses].City ASC.
            Dim sql As New System.Text.StringBuilder
            sql.Append("SELECT DISTINCT ")
            sql.AppendLine()
            sql.Append(GetSelectSQL)
            sql.AppendLine()
            sql.Append("FROM ")
            sql.Append(Tablename)
            sql.AppendLine()

            'Append custom join sql
            sql.Append(GetJoinSQL)

            'Append other joins/text
            If AdditionalJoins IsNot Nothing Then
                sql.Append(AdditionalJoins)
            End If

            'Add critirea
            Dim paramIdx As Integer
            If Criterea.Count <> 0 Then
                sql.Append("WHERE ")
                sql.AppendLine()
                AddCritiriaSQL(sql, Criterea, paramIdx)
                sql.AppendLine()
            End If

            'Does not fully work for join tables
            Dim oderBy As String = FormatOrderBy(_sortColumn, SortOrder)
            If oderBy <> Nothing Then
                If SortOrder = ListSortDirection.Ascending Then
                    oderBy = oderBy.Replace("%ORDER%", " ASC")
                Else
                    oderBy = oderBy.Replace("%ORDER%", " DESC")
                End If
                sql.AppendLine("ORDER BY ")
                sql.Append(oderBy)
            End If

            Return sql.ToString

        End Function

        ''' <summary>
        ''' Add SQL Commands for critirea
        ''' </summary>
        ''' <param name="paramOffset">Counter for Parameters</param>
        Public Sub AddCritiriaSQL(ByRef query As Text.StringBuilder, ByVal critiriaList As IEnumerable(Of Critirea), ByRef paramOffset As Integer)

            ' Writes one condition per criterion and advances paramOffset, passed ByRef, by the
            ' number of placeholders used. This lets the caller continue the numbering for later
            ' conditions.
            Dim q = query
            Dim tempParameters As New List(Of SQLiteParameter)

            For Each crit As Critirea In critiriaList
                Dim fieldName As String = crit.Field
                ' A field with an alias, such as x.Name AS N, is cut to its first word, x.Name.
                If fieldName.Contains(" AS ") Then
                    fieldName = fieldName.Split(" "c).First
                End If

                Select Case crit.Operator
                    Case Operators.Between
                        ' BETWEEN needs two values and uses two placeholders; with fewer values,
                        ' nothing is written for this criterion.
                        If crit.GetValues.Count >= 2 Then
                            q.Append(String.Format("{0} {1} @param_{2} AND @param_{3}", fieldName, OperatorsMap(crit.Operator), paramOffset, paramOffset + 1))
                            tempParameters.Add(AddSqlParameter(paramOffset, crit.GetValues(0)))
                            tempParameters.Add(AddSqlParameter((paramOffset + 1), crit.GetValues(1)))
                            paramOffset = paramOffset + 2
                        End If
                    Case Operators.In, Operators.NOT_IN
                        q.Append(String.Format("{0} {1} (", fieldName, OperatorsMap(crit.Operator)))
                        ' Uses one placeholder per value. For example, offset 2 with three values
                        ' gives (@param_2,@param_3,@param_4) and leaves paramOffset at 5.
                        For idx As Integer = 0 To crit.GetValues.Count - 1
                            q.Append(String.Format("@param_{0}", paramOffset))
                            If idx <> crit.GetValues.Count - 1 Then q.Append(",")
                            tempParameters.Add(AddSqlParameter(paramOffset, crit.GetValues(idx)))
                            paramOffset = paramOffset + 1
                        Next
                        q.Append(")")
                    Case Operators.NOT_NULL, Operators.NULL
                        ' IS NULL and IS NOT NULL take no value, so no parameter is added and the
                        ' offset is unchanged.
                        q.Append(String.Format("{0} {1} ", fieldName, OperatorsMap(crit.Operator)))
                    Case Operators.DATE_COMING
                        ' D is the field's %j day of year minus strftime('%j') with no date, and N
                        ' is the parameter. The first range accepts D from 0 to N. The second
                        ' accepts D from -366 to -366+N, so a day past the year end still counts;
                        ' with N 10, D -360 matches.
                        q.Append(String.Format("( CAST(strftime('%j',{0}) - strftime('%j') AS INTEGER) BETWEEN 0 AND @param_{1} OR CAST(strftime('%j',{0}) - strftime('%j') AS INTEGER) BETWEEN -366 AND (-366 + @param_{1}) )", fieldName, paramOffset))
                        tempParameters.Add(AddSqlParameter(paramOffset, crit.GetValues(0)))
                        paramOffset = paramOffset + 1
                    Case Operators.DATE_PAST
                        ' Mirror of DATE_COMING: D from -N to 0 matches, and D from 366-N to 366
                        ' catches days that wrap back over the year start.
                        q.Append(String.Format("( CAST(strftime('%j',{0}) - strftime('%j') AS INTEGER) BETWEEN -@param_{1} AND 0 OR CAST(strftime('%j',{0}) - strftime('%j') AS INTEGER) BETWEEN (366 - @param_{1}) AND 366 )", fieldName, paramOffset))
                        tempParameters.Add(AddSqlParameter(paramOffset, crit.GetValues(0)))
                        paramOffset = paramOffset + 1
                    Case Operators.DATE_PAST_OR_COMING
                        ' Combines both windows with an OR, taking the past span from the first
                        ' value and the coming span from the second, each with its own
                        ' placeholder.
                        q.Append(String.Format("(( CAST(strftime('%j',{0}) - strftime('%j') AS INTEGER) BETWEEN -@param_{1} AND 0 OR CAST(strftime('%j',{0}) - strftime('%j') AS INTEGER) BETWEEN (366 - @param_{1}) AND 366 ) OR ( CAST(strftime('%j',{0}) - strftime('%j') AS INTEGER) BETWEEN 0 AND @param_{2} OR CAST(strftime('%j',{0}) - strftime('%j') AS INTEGER) BETWEEN -366 AND (-366 + @param_{2}) ))", fieldName, paramOffset, paramOffset + 1))
                        tempParameters.Add(AddSqlParameter(paramOffset, crit.GetValues(0)))
                        paramOffset = paramOffset + 1
                        tempParameters.Add(AddSqlParameter(paramOffset, crit.GetValues(1)))
                        paramOffset = paramOffset + 1
                    Case Else
                        ' Binary operators such as =, <, LIKE or NOT LIKE take only the first
                        ' value.
                        q.Append(String.Format("{0} {1} @param_{2}", fieldName, OperatorsMap(crit.Operator), paramOffset))
                        tempParameters.Add(AddSqlParameter(paramOffset, crit.GetValues(0)))
                        paramOffset = paramOffset + 1
                End Select

                ' Conditions are joined with AND; no AND follows the criterion that sits last in
                ' Criterea.
                If Criterea.IndexOf(crit) <> Criterea.Count - 1 Then q.Append(" AND ")
            Next

            ' Parameters are appended only after the whole loop, in the same order as their
            ' placeholders.
            Parameters.AddRange(tempParameters)

        End Sub

        ''' <summary>
        ''' Creates a named SQL parameter for the given value
        ''' </summary>
        Public Function AddSqlParameter(ByVal paramOffset As Integer, ByVal value As Object) As SQLiteParameter
            Dim typeMap As New HelperTypeToDbType
            ' The parameter name matches the placeholder text @param_n, and its DbType is chosen
            ' from the value by HelperTypeToDbType.
            Return New SQLiteParameter(String.Format("@param_{0}", paramOffset)) With {.DbType = typeMap.GetDbType(value), .Value = value}
        End Function

        Public Function GetParams() As IList(Of SQLiteParameter)
            Return _parameters
        End Function

        ''' <summary>
        ''' Returns the DBCommand.
        ''' </summary>
        Public Function GetSqlCommand() As SQLiteCommand
            Dim cmd As New SQLiteCommand
            ' GetSQL runs first because it fills the parameter list that the next line reads.
            cmd.CommandText = GetSQL()
            cmd.Parameters.AddRange(GetParams.ToArray)
            Return cmd
        End Function

        ''' <summary>
        ''' Gets the select string of columns for use in sub select inside IN and EXISTS statements
        ''' </summary>
        ''' <param name="targetTablename">The name of the table to use in the select string</param>
        ''' <returns>A complete column statement formatted from the query output</returns>
        Friend Function GetSelectSQL(ByVal targetTablename As String) As Text.StringBuilder
            ' Replaces every occurrence of the table name in the select text, for example
            ' [Addresses].* becomes [A2].* for target [A2]. The builder is freshly created by
            ' GetSelectSQL, so nothing shared is changed.
            Return GetSelectSQL().Replace(Me.Tablename, targetTablename)
        End Function

        Friend Function GetJoinSQL(ByVal targetTablename As String) As Text.StringBuilder
            Return GetJoinSQL().Replace(Me.Tablename, targetTablename)
        End Function

        ''' <summary>
        ''' Returns active constructed query object
        ''' </summary>
        Public Function GetEntities() As IEntityCollection(Of T)
            ' Runs the query as currently built, with whatever criteria, joins and sort are set on
            ' this object.
            Return DAL.Fill(Me)
        End Function

        ''' <summary>
        ''' Raises event OnCritireaAdded... this will append schema and change to the object
        ''' </summary>
        ''' <param name="f">String used for database comparison... e.g. 'SELECT * FROM f WHERE...'</param>
        Private Function ValidateFieldName(ByRef f As String) As String
            ' With no handler attached, the field is returned unchanged; f is not modified despite
            ' being ByRef.
            Dim args As Domain.Query.CritireaFieldEventArgs = New Domain.Query.CritireaFieldEventArgs(f)
            RaiseEvent OnCritireaAdded(Me, args)
            Return args.Field
        End Function

        Friend Overridable Function FormatOrderBy(columnName As String, ByVal sortOrder As ListSortDirection) As String
            columnName = String.Format("{0} %ORDER%", columnName)
            Return columnName
        End Function

        ''' <summary>
        ''' 'On adding to a list automatically append schema and any changes
        ''' </summary>
        Private Sub _critrea_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles _critrea.ListChanged
            ' Only newly added items are rewritten; edits, replacements and resets leave fields
            ' alone. Fields containing Map. are skipped so join-table fields keep their own
            ' prefix.
            If e.ListChangedType = ListChangedType.ItemAdded Then
                Dim c As Critirea = _critrea.Item(e.NewIndex)
                If c.Field.Contains("Map.") Then
                    'if join do nothing...
                Else
                    c.Field(ValidateFieldName(c.Field))
                End If
            End If
        End Sub

    End Class
End Namespace
