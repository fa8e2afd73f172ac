' Resolves a range between two row positions on one grid column into the cells of that column in a
' given rows collection. The constructor keeps the column, the parser and the scoped tuple for
' each end, and a colon-joined name used in every error it reports. GetResolvedRangeReference
' checks the band, group-by and row context, then GetIndexFromTuple turns each tuple into a row
' calc index. Any failure comes back as an UltraCalcReferenceError rather than an exception. On
' success it returns a ResolvedRangeReference, which is its own reference collection, and
' RangeEnumerator walks its indices from "from" to "to", yielding one cell reference per row.
#Region " Imports "
Imports Infragistics.Win.CalcEngine
#End Region

' INTERNAL class that represents a reference to a range of cells.
'
Friend Class RangeReference
    Inherits UltraGridRefBase

    ' Column is not part of any range. It's used as one of the ends of the range.
    ' This is a base column ref and holds the formula.
    Private column As UltraGridColumn = Nothing
    ''' <summary>
    ''' Built once in the constructor from the two parsers, and used as the name of every error
    ''' reference that GetResolvedRangeReference and GetIndexFromTuple return.
    ''' </summary>
    Private referenceName As String = Nothing

    ' These are RefParsers for the from and to tuple.
    Private fromRP As Infragistics.Win.CalcEngine.RefParser = Nothing
    Private toRP As Infragistics.Win.CalcEngine.RefParser = Nothing

    ''' <summary>
    ''' Scope and offset of each end of the range, turned into row indices only when the range is
    ''' resolved against a rows collection.
    ''' </summary>
    Private fromTuple As Infragistics.Win.CalcEngine.RefTuple = Nothing
    Private toTuple As Infragistics.Win.CalcEngine.RefTuple = Nothing

    Friend Sub New( _
        ByVal column As UltraGridColumn, _
        ByVal fromRP As Infragistics.Win.CalcEngine.RefParser, _
        ByVal toRP As Infragistics.Win.CalcEngine.RefParser, _
        ByVal fromTuple As Infragistics.Win.CalcEngine.RefTuple, _
        ByVal toTuple As Infragistics.Win.CalcEngine.RefTuple)

        MyBase.New(column.Layout, column)

        ' All five arguments are required, and any Nothing raises ArgumentNullException.
        If column Is Nothing OrElse fromTuple Is Nothing OrElse toTuple Is Nothing _
            OrElse fromRP Is Nothing OrElse toRP Is Nothing Then
            Throw New System.ArgumentNullException
        End If

        Me.column = column

        Me.fromRP = fromRP
        Me.toRP = toRP
        Me.fromTuple = fromTuple
        Me.toTuple = toTuple

        Me.referenceName = Me.fromRP.ToString() & ":" & Me.toRP.ToString()

    End Sub ' New

    ' Returns the column on which the formula is applied.
    '
    Friend Overrides ReadOnly Property ColumnContext() As UltraGridColumn
        Get
            Return Me.column
        End Get
    End Property

    ' Overriden to return the band of the "column" the formula is applied on.
    '
    Public Overrides ReadOnly Property BaseParent() As Infragistics.Win.CalcEngine.RefBase
        Get
            Return Me.column.Band.CalcReference
        End Get
    End Property

    ''' <summary>
    ''' Uses the tuples' text, while AbsoluteName uses the parsers' text; both join the two ends
    ''' with a bare colon.
    ''' </summary>
    Public Overrides ReadOnly Property ElementName() As String
        Get
            Return Me.fromTuple.ToString & ":" & Me.toTuple.ToString
        End Get
    End Property

    ' Returns the non-normalized absolute name.
    '
    Public Overrides ReadOnly Property AbsoluteName() As String
        Get
            Return Me.fromRP.ToString & ":" & Me.toRP.ToString
        End Get
    End Property

    ' Same as absoluteName
    '
    Public Overrides ReadOnly Property NormalizedAbsoluteName() As String
        Get
            ' No normalization is done; the non-normalized name is returned as is.
            Return Me.AbsoluteName
        End Get
    End Property

    Public Overrides ReadOnly Property ParsedReference() As Infragistics.Win.CalcEngine.RefParser
        Get
            ' Only the "from" end's parser is exposed; the "to" parser is never returned here.
            Return Me.fromRP
        End Get
    End Property

    Public Overrides Function ContainsReference(ByVal reference As Infragistics.Win.CalcEngine.IUltraCalcReference) As Boolean
        ' Containment is left entirely to the column's own reference, so the range bounds do not
        ' narrow the answer.
        Return Me.column.CalcReference.ContainsReference(reference)
    End Function

    Public Overrides ReadOnly Property IsEnumerable() As Boolean
        Get
            Return True
        End Get
    End Property

    Public Overrides ReadOnly Property HasRelativeIndex() As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Marks relative indices on the column's parsed reference, not on fromRP or toRP. It does
    ''' nothing unless the formula reference is an UltraGridRefBase and both parsers exist.
    ''' </summary>
    Public Overrides Sub MarkRelativeIndices(ByVal formulaReference As Infragistics.Win.CalcEngine.IUltraCalcReference)
        If TypeOf formulaReference Is UltraGridRefBase Then

            Dim thisRp As RefParser = If(Me.column.CalcReference IsNot Nothing, _
                Me.column.CalcReference.ParsedReference, Nothing)

            Dim ugrfb As UltraGridRefBase = CType(formulaReference, UltraGridRefBase)
            Dim otherRp As RefParser = ugrfb.ParsedReference

            If thisRp IsNot Nothing AndAlso otherRp IsNot Nothing Then
                thisRp.MarkRelativeIndices(otherRp, True)
            End If
        End If
    End Sub ' MarkRelativeIndices


    ' Returns the formula for the "column" on which this reference is being used.
    '
    Public Overrides ReadOnly Property Formula() As CalcEngine.IUltraCalcFormula
        Get
            ' The formula comes from the column's reference; with no column reference the range
            ' has no formula.
            Dim ugr As ColumnReference = _
                RefUtils.GetColumnReference(Me.column)

            If ugr Is Nothing Then
                Return Nothing
            End If

            Return ugr.Formula
        End Get
    End Property

    ''' <summary>
    ''' Maps one tuple to a row calc index. RowRelative adds the offset to the context row's index,
    ''' Absolute uses the offset itself, Relative uses the context row's index and ignores the
    ''' offset, and AbsoluteReverse subtracts the offset from the last index. Any other scope leaves
    ''' 0. Example: a context row at index 5 with RowRelative offset -2 gives 3; with a maximum
    ''' index of 9, AbsoluteReverse offset 2 gives 7.
    ''' </summary>
    Private Function GetIndexFromTuple(ByVal tuple As RefTuple, _
        ByVal rows As RowsCollection, ByVal rowContext As UltraGridRow, _
        <System.Runtime.InteropServices.Out()> ByRef error_ As UltraCalcReferenceError) As Integer

        error_ = Nothing

        Dim index As Integer = 0
        If RefTuple.RefScope.RowRelative = tuple.Scope Then

            ' Without a context row the index becomes -1, which the range check below turns into
            ' an error.
            Dim rowIndex As Integer = If(rowContext IsNot Nothing, RefUtils.GetRowCalcIndex(rowContext), -1)
            index = If(rowIndex >= 0, rowIndex + tuple.ScopeIndex, -1)

        ElseIf RefTuple.RefScope.Absolute = tuple.Scope Then
            index = tuple.ScopeIndex

        ElseIf tuple.Scope = RefTuple.RefScope.Relative Then
            index = If(rowContext IsNot Nothing, RefUtils.GetRowCalcIndex(rowContext), -1)

        ElseIf RefTuple.RefScope.AbsoluteReverse = tuple.Scope Then
            ' ScopeIndex counts back from the last index, so an offset of 0 is the last row.
            index = RefUtils.GetMaxCalcIndex(rows) - tuple.ScopeIndex
        End If

        ' The index must lie in 0..max calc index. Outside that range the error is set but the
        ' index is still returned, so callers must test error_ first.
        If index < 0 OrElse index > RefUtils.GetMaxCalcIndex(rows) Then
            error_ = New UltraCalcReferenceError(Me.referenceName, "Invalid range for the cell.")
        End If

        Return index
    End Function

    ''' <summary>
    ''' Validates in a fixed order and reports problems as error references, never by throwing. A
    ''' Relative tuple with no context row slips past the check below but still fails, because its
    ''' index resolves to -1.
    ''' </summary>
    Friend Function GetResolvedRangeReference(ByVal rows As RowsCollection, ByVal rowContext As UltraGridRow) As Infragistics.Win.CalcEngine.IUltraCalcReference

        ' Both the rows collection and any context row must belong to the band given by
        ' BandContext.
        If rows.Band IsNot Me.BandContext OrElse (rowContext IsNot Nothing AndAlso rowContext.Band IsNot Me.BandContext) Then
            Return New UltraCalcReferenceError(Me.referenceName, _
                "Formula not from the same band as the columns in the range reference.")
        End If

        ' Group-by rows carry no cells for the column, so both a group-by context row and group-by
        ' rows collections are rejected.
        If TypeOf rowContext Is UltraGridGroupByRow OrElse rows.IsGroupByRows Then
            Return New UltraCalcReferenceError(Me.referenceName, _
                "Invalid context of group-by row.")
        End If

        If rowContext Is Nothing AndAlso _
            (RefTuple.RefScope.RowRelative = Me.fromTuple.Scope _
            OrElse RefTuple.RefScope.RowRelative = Me.toTuple.Scope) Then

            Return New UltraCalcReferenceError(Me.referenceName, _
                "Range refernece doesn't have any context of row.")
        End If

        ' From and to are never compared. With from 7 and to 3, the enumerator's first MoveNext
        ' moves to index 7, finds 7 > 3 and yields nothing.
        Dim from As Integer, [to] As Integer
        Dim error_ As UltraCalcReferenceError = Nothing

        ' An error in the "from" end is returned before the "to" end is evaluated.
        from = GetIndexFromTuple(Me.fromTuple, rows, rowContext, error_)
        If error_ IsNot Nothing Then
            Return error_
        End If

        [to] = GetIndexFromTuple(Me.toTuple, rows, rowContext, error_)
        If error_ IsNot Nothing Then
            Return error_
        End If

        Return New ResolvedRangeReference(rows, from, [to], Me)
    End Function

    ' Enumerates all the cells in the range.
    '
    Private Class RangeEnumerator
        Implements System.Collections.IEnumerator

        ''' <summary>
        ''' Index holds the calc index of the current cell; Reset puts it one before "from", so the
        ''' first MoveNext lands on "from".
        ''' </summary>
        Private resolvedRange As ResolvedRangeReference = Nothing
        Private index As Integer = 0

        Private currentCell As Infragistics.Win.CalcEngine.IUltraCalcReference = Nothing

        Friend Sub New(ByVal resolvedRange As ResolvedRangeReference)
            Me.resolvedRange = resolvedRange
            Reset()
        End Sub

        Public Sub Reset() Implements System.Collections.IEnumerator.Reset
            Me.currentCell = Nothing
            Me.index = Me.resolvedRange.from - 1
        End Sub

        ''' <summary>
        ''' Stops at the first index with no row or no cell reference, so a gap ends the enumeration
        ''' early instead of being skipped.
        ''' </summary>
        Public Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
            Me.index += 1
            Me.currentCell = Nothing

            If Me.index <= Me.resolvedRange.[to] Then

                Dim row As UltraGridRow = RefUtils.GetRow(Me.resolvedRange.rows, Me.index)

                If row IsNot Nothing Then
                    Me.currentCell = RefUtils.GetCellReference(row, Me.resolvedRange.range.column)
                End If
            End If

            Return Not (Nothing Is Me.currentCell)
        End Function

        Public ReadOnly Property Current() As Object Implements System.Collections.IEnumerator.Current
            Get
                Return Me.currentCell
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Collection of UltraGridCellRef objects for the items in the range implements
    ''' IUltraCalcReferenceCollection.
    ''' </summary>
    Private Class ResolvedRangeReference
        Inherits UltraGridRefBase
        Implements Infragistics.Win.CalcEngine.IUltraCalcReferenceCollection
        Implements System.Collections.IEnumerable

        ''' <summary>
        ''' These are Friend so that RangeEnumerator can read the bounds, rows and column directly.
        ''' </summary>
        Friend range As RangeReference = Nothing
        Friend rows As RowsCollection = Nothing
        Friend from As Integer = 0
        Friend [to] As Integer = 0

        Private fromRP As Infragistics.Win.CalcEngine.RefParser = Nothing
        Private toRP As Infragistics.Win.CalcEngine.RefParser = Nothing

        Friend Sub New(ByVal rows As RowsCollection, ByVal from As Integer, ByVal [to] As Integer, ByVal range As RangeReference)
            ' Throws ArgumentException when the rows are from another band than the column or are
            ' group-by rows; GetResolvedRangeReference returns error references for similar cases
            ' before reaching here.
            MyBase.New(rows.Layout, range.column)

            If rows.Band IsNot range.column.Band OrElse rows.IsGroupByRows Then
                Throw New ArgumentException("Invalid rows collection. Rows must be from the same band as the columns in the range reference.")
            End If

            Me.range = range
            Me.rows = rows
            Me.from = from
            Me.[to] = [to]

        End Sub

        ''' <summary>
        ''' The resolved range is its own reference collection, enumerated through GetEnumerator.
        ''' </summary>
        Public Overrides ReadOnly Property References() As CalcEngine.IUltraCalcReferenceCollection
            Get
                Return Me
            End Get
        End Property

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return New RangeEnumerator(Me)
        End Function

        Public Overrides ReadOnly Property BaseParent() As Infragistics.Win.CalcEngine.RefBase
            Get
                Return Me.range
            End Get
        End Property

        Public Overrides ReadOnly Property ElementName() As String
            Get
                Return Me.range.ElementName
            End Get
        End Property

        Public Overrides ReadOnly Property AbsoluteName() As String
            Get
                ' Builds fromRP and toRP on first use; without this call both would still be
                ' Nothing. The separator here has spaces, unlike RangeReference's bare colon.
                Me.CreateParsedReference()
                Return Me.fromRP.ToString() & " : " & Me.toRP.ToString()
            End Get
        End Property

        ''' <summary>
        ''' Appends "(index)" to the rows collection's absolute name for each end. For example, a
        ''' rows name R with from 2 and to 5 gives parsers for "R(2)" and "R(5)". Both are built
        ''' only while fromRP is Nothing, so later changes to from or to are not reflected.
        ''' </summary>
        Protected Overrides Function CreateParsedReference() As RefParser
            If Me.fromRP Is Nothing Then

                Dim rowsReference As RowsCollectionReference = RefUtils.GetRowsReference(Me.rows)

                Dim rpString As String = rowsReference.AbsoluteName

                Dim sb As New System.Text.StringBuilder(rpString)
                ' Records the prefix length so that the "(from)" suffix can be removed and the
                ' same prefix reused for the "to" end.
                Dim childBandsLen As Integer = sb.Length

                sb.Append("("c).Append(Me.from).Append(")"c)
                Me.fromRP = New RefParser(sb.ToString)

                sb.Remove(childBandsLen, sb.Length - childBandsLen)
                sb.Append("("c).Append(Me.[to]).Append(")"c)
                Me.toRP = New RefParser(sb.ToString)

            End If

            Return Me.fromRP
        End Function

        Public Overrides ReadOnly Property NormalizedAbsoluteName() As String
            Get
                Return Me.AbsoluteName
            End Get
        End Property

        Public Overrides ReadOnly Property IsEnumerable() As Boolean
            Get
                Return True
            End Get
        End Property

    End Class

End Class ' RangeReference
