' The T-SQL that the program and its schema send and MariaDB reads otherwise, and nothing more:
' the dbo. prefix, TOP (100) PERCENT, EXEC of a stored procedure, CREATE PROCEDURE name AS.
Imports System.Text.RegularExpressions

Module Traductor

    Function Traducir(strSql As String) As String
        ' Only outside the quoted literals (they stand at the odd places of the split).
        Dim partes As String() = Regex.Split(strSql, "('(?:[^']|'')*')")
        For i As Integer = 0 To partes.Length - 1 Step 2
            partes(i) = Regex.Replace(partes(i), "\bdbo\.", "", RegexOptions.IgnoreCase)
            partes(i) = Regex.Replace(partes(i), "\bTOP\s*\(\s*100\s*\)\s*PERCENT\b", "", RegexOptions.IgnoreCase)
        Next
        strSql = String.Concat(partes)

        Dim m As Match = Regex.Match(strSql, "^\s*CREATE\s+PROC(?:EDURE)?\s+(\w+)\s+AS\s+(.*?)[\s;]*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        If m.Success Then
            Return "CREATE PROCEDURE " & m.Groups(1).Value & "() BEGIN " & m.Groups(2).Value & "; END"
        End If
        m = Regex.Match(strSql, "^\s*EXEC(?:UTE)?\s+(\w+)\s*(.*?)[\s;]*$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        If m.Success Then
            Return "CALL " & m.Groups(1).Value & "(" & m.Groups(2).Value & ")"
        End If
        Return strSql
    End Function

End Module
