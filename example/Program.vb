' Adds the character of the five arguments (Postać, Bajka, Płeć, Przeciwnik, NumerTelefonu),
' then prints every character, one a line.
Module Program
    Sub Main(ByVal args As String())
        Dim adapter As New PostaciZBajekTableAdapter()
        adapter.Insert(args(0), args(1), CInt(args(2)), args(3), CInt(args(4)))
        For Each row As DataRow In adapter.GetData().Rows
            Console.WriteLine(String.Join(" | ", row.ItemArray))
        Next
    End Sub
End Module
