' Stands in for Visual Basic's GetObject, whose form without a path (attach to the running instance of
' a class) always fails here, as there is no COM. Being a module in the global namespace, it is found
' before Microsoft.VisualBasic's, with no change to the calling line.
Public Module GetObjectStandIn
    Private ReadOnly Running As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

    ''' <summary>
    ''' Without a path: the running instance of the class whose ProgId is Class, the same object on every
    ''' call. When none runs, or with a path, Visual Basic's own GetObject answers.
    ''' </summary>
    Public Function GetObject(Optional PathName As String = Nothing, Optional [Class] As String = Nothing) As Object
        If PathName Is Nothing AndAlso Not Running.ContainsKey([Class]) Then
            Try
                Running([Class]) = CreateObject([Class])
            Catch ex As Exception
                ' None runs: Visual Basic's own GetObject below fails as it does then.
            End Try
        End If
        If PathName Is Nothing AndAlso Running.ContainsKey([Class]) Then Return Running([Class])
        Return Interaction.GetObject(PathName, [Class])
    End Function
End Module
