Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' The program's one data layer: reference wagons, span levels, current wagon and train.
        ''' </summary>
        Public ReadOnly Property Daten As New CDatenSchicht

    End Class

End Namespace
