Namespace Utility

    ''' <summary>
    ''' エラーレポートの状態
    ''' </summary>
    Public NotInheritable Class ErrorReport
        ''' <summary>
        ''' One process-wide flag; as a Boolean auto-property it starts False.
        ''' </summary>
        Public Shared Property Flg As Boolean
    End Class

End Namespace
