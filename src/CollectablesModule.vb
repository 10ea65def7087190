' Counts the lines of the shared collectablesText string by reading it through a StringReader
' until ReadLine returns Nothing.
Imports System.IO
Imports System.Text

Module CollectablesModule
    Public Sub LoadCollectText()

        Dim lnCount As Integer

        Dim sr As New StringReader(collectablesText)
        Dim sb As New StringBuilder
        Dim s = sr.ReadLine()

        'Count the lines of the collectables text.

        While s IsNot Nothing
            lnCount += 1

            s = sr.ReadLine()

        End While

    End Sub
End Module
