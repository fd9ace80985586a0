Namespace DataDataSetUtil
''' <summary> This is a little utility class to help sort
''' out whether or not we Are running inside the visual
''' studio designer.
''' </summary>
Public Class DesignerUtil
    ' Checks the public key token of the assembly that defines Integer;
    ' the desktop framework's token B77A5C561934E089 means design time.
    Public Shared Function IsDesignTime() As Boolean
        Dim System As Reflection.Assembly = GetType(Integer).Assembly
        If System IsNot Nothing Then
            ' FullName ends with the PublicKeyToken in lowercase hex, so it is upper-cased before
            ' the comparison.
            If System.FullName.ToUpper.EndsWith("B77A5C561934E089") Then
                Return True
            End If
        End If
        ' Any other token also returns False here, so a False from IsDesignTime does not mean
        ' IsRunTime is True.
        Return False
    End Function
    ' Checks the public key token of the assembly that defines Integer;
    ' the compact framework's token 969DB8053D3322AC means run time.
    Public Shared Function IsRunTime() As Boolean
        Dim System As Reflection.Assembly = GetType(Integer).Assembly
        If System IsNot Nothing Then
            If System.FullName.ToUpper.EndsWith("969DB8053D3322AC") Then
                Return True
            End If
        End If
        Return False
    End Function
End Class
End Namespace
