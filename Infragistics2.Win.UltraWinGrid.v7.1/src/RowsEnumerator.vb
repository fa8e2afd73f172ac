' Returns a row followed by the rows of each child band of that row.
'
Friend Class RowsEnumerator
    Implements System.Collections.IEnumerator

    Private rows As RowsCollection = Nothing
    Private innerEnumerator As System.Collections.IEnumerator = Nothing
    ''' <summary>
    ''' Remembers the row from this level's own enumerator, so that once a child enumerator is
    ''' exhausted the parent row can be restored to look for its next child band.
    ''' </summary>
    Private rowsEnumerator_CurrentRow As UltraGridRow = Nothing

    ''' <summary>
    ''' When set, only child bands that this band is a trivial descendant of are entered; Nothing
    ''' enters every child band.
    ''' </summary>
    Private lowestLevelBand As UltraGridBand = Nothing

    ''' <summary>
    ''' Nested enumerator over the rows of one child band of the current row, or Nothing when none
    ''' is active.
    ''' </summary>
    Private child As RowsEnumerator = Nothing
    Private currentRow As UltraGridRow = Nothing

    Friend Class Enumerable
        Implements System.Collections.IEnumerable

        Private rows As RowsCollection
        Private lowestLevelBand As UltraGridBand

        Friend Sub New(ByVal rows As RowsCollection, ByVal lowestLevelBand As UltraGridBand)
            Me.rows = rows
            Me.lowestLevelBand = lowestLevelBand
        End Sub

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return New RowsEnumerator(Me.rows, Me.lowestLevelBand)
        End Function
    End Class

    Friend Sub New(ByVal rows As RowsCollection, ByVal lowestLevelBand As UltraGridBand)
        Me.rows = rows
        Me.lowestLevelBand = lowestLevelBand
        Reset()
    End Sub ' New

    Public Sub Reset() Implements System.Collections.IEnumerator.Reset
        Me.innerEnumerator = rows.GetEnumerator()
        Me.child = Nothing
        Me.currentRow = Nothing
    End Sub

    ''' <summary>
    ''' Returns the first qualifying child band after "band" in collection order, or the first
    ''' qualifying one when band is Nothing. For bands A, B, C with band A, the flag turns on at A
    ''' and B is returned if it qualifies. If band is not found, the result is Nothing.
    ''' </summary>
    Private Function GetNextChildBand(ByVal childBands As ChildBandsCollection, ByVal band As UltraGridBand) As UltraGridChildBand
        Dim f As Boolean = (band Is Nothing)
        For i As Integer = 0 To childBands.Count - 1
            Dim chBand As UltraGridChildBand = childBands(i)
            If f Then
                If (Me.lowestLevelBand Is Nothing) OrElse _
                    Me.lowestLevelBand.IsTrivialDescendantOf(chBand.Band) Then
                    Return chBand
                End If
            Else
                f = (chBand.Band Is band)
            End If
        Next i
        Return Nothing
    End Function

    ''' <summary>
    ''' A row is returned first, then on later calls the rows of each of its child bands,
    ''' depth-first, before the next row at this level. Continue Do jumps to the Loop While test,
    ''' which repeats because currentRow is Nothing.
    ''' </summary>
    Public Function MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
        Do
            If Not Me.child Is Nothing Then
                If Me.child.MoveNext() Then
                    Me.currentRow = Me.child.Current
                    Return True
                Else
                    ' Restoring the parent row lets the code below search for the child band that
                    ' follows the exhausted one.
                    Me.currentRow = rowsEnumerator_CurrentRow
                End If
            End If

            Dim childBands As ChildBandsCollection = If(Me.currentRow IsNot Nothing, _
                Me.currentRow.ChildBands, Nothing)

            If childBands IsNot Nothing AndAlso childBands.Count > 0 Then
                Dim chBand As UltraGridChildBand = GetNextChildBand(childBands, If(Nothing Is Me.child, Nothing, Me.child.rows.Band))
                If Not chBand Is Nothing Then
                    Me.child = New RowsEnumerator(chBand.Rows, Me.lowestLevelBand)
                    ' Clearing currentRow keeps the loop going, so the next pass takes its first
                    ' row from the new child.
                    Me.currentRow = Nothing
                    Continue Do
                End If
            End If

            ' When no child band remains, the next row at this level becomes current and any child
            ' is discarded.
            If innerEnumerator.MoveNext Then
                Me.currentRow = CType(innerEnumerator.Current, UltraGridRow)
                rowsEnumerator_CurrentRow = Me.currentRow
                Me.child = Nothing
            Else
                rowsEnumerator_CurrentRow = Nothing
                Me.currentRow = Nothing

                Exit Do
            End If
        Loop While currentRow Is Nothing

        Return Not (Nothing Is Me.currentRow)
    End Function

    Public ReadOnly Property Current() As UltraGridRow
        Get
            Return Me.currentRow
        End Get
    End Property

    ''' <summary>
    ''' The untyped IEnumerator.Current simply returns the typed row.
    ''' </summary>
    Private ReadOnly Property Current_IEnumerator() As Object Implements System.Collections.IEnumerator.Current
        Get
            Return Me.Current
        End Get
    End Property

End Class
