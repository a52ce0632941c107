''' <summary>
''' Matrizenrechnung für die Ausgleichsrechnung in ST. Eine Matrix M wird als M(Spalte, Zeile)
''' gespeichert.
''' </summary>
Public Class Matrix

    ''' <summary>
    ''' Produkt a·b: result(j, i) = Σk a(k, i)·b(j, k)
    ''' </summary>
    Public Shared Function MatrixMultiplication(ByVal a As Double(,), ByVal b As Double(,)) As Double(,)
        Dim result(UBound(b, 1), UBound(a, 2)) As Double
        For j As Integer = 0 To UBound(b, 1)
            For i As Integer = 0 To UBound(a, 2)
                For k As Integer = 0 To UBound(a, 1)
                    result(j, i) += a(k, i) * b(j, k)
                Next
            Next
        Next
        Return result
    End Function

    ''' <summary>
    ''' Vertauscht Zeilen und Spalten.
    ''' </summary>
    Public Shared Function TransposeMatrix(ByVal a As Double(,)) As Double(,)
        Dim result(UBound(a, 2), UBound(a, 1)) As Double
        For i As Integer = 0 To UBound(a, 1)
            For j As Integer = 0 To UBound(a, 2)
                result(j, i) = a(i, j)
            Next
        Next
        Return result
    End Function

    ''' <summary>
    ''' Inverse einer quadratischen Matrix nach Gauß-Jordan mit Pivotsuche. Die Inverse ist in
    ''' beiden Indexreihenfolgen dieselbe.
    ''' </summary>
    Public Shared Function invers(ByVal a As Double(,)) As Double(,)
        Dim n As Integer = UBound(a, 1)
        Dim m As Double(,) = CType(a.Clone(), Double(,))
        Dim result(n, n) As Double
        For i As Integer = 0 To n
            result(i, i) = 1
        Next
        For col As Integer = 0 To n
            ' Zeile mit dem betragsgrößten Element als Pivot nach oben tauschen
            Dim pivot As Integer = col
            For row As Integer = col + 1 To n
                If Math.Abs(m(row, col)) > Math.Abs(m(pivot, col)) Then pivot = row
            Next
            Dim f As Double
            For j As Integer = 0 To n
                f = m(col, j) : m(col, j) = m(pivot, j) : m(pivot, j) = f
                f = result(col, j) : result(col, j) = result(pivot, j) : result(pivot, j) = f
            Next
            ' Pivotzeile normieren und die Spalte in allen anderen Zeilen eliminieren
            f = m(col, col)
            For j As Integer = 0 To n
                m(col, j) /= f
                result(col, j) /= f
            Next
            For row As Integer = 0 To n
                If row <> col Then
                    f = m(row, col)
                    For j As Integer = 0 To n
                        m(row, j) -= f * m(col, j)
                        result(row, j) -= f * result(col, j)
                    Next
                End If
            Next
        Next
        Return result
    End Function

End Class
