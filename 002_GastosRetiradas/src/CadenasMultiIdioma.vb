''' <summary>
''' The code's hidden strings. Their texts are not in the repository and are not decoded here, so
''' every member is Nothing: the build passes, and the steps that need a text stop where they use it.
''' </summary>
Friend Class CadenasMultiIdioma
    Public Shared ReadOnly Msg_2102, Msg_2501, Msg_2502, Msg_2504, Msg_2506, Msg_2507, Msg_2508, Msg_2509, _
        Msg_2510, Msg_2513, Msg_2514, Msg_2516, Msg_2517, Msg_2520, Msg_2523, Msg_2524, _
        Msg_2526, Msg_2528, Msg_2531, Msg_2533, Msg_2535, Msg_2557, Msg_2583, Msg_2585, _
        Msg_2586, Msg_2595, Msg_2602, Msg_2603, Msg_2604, Msg_2605, Msg_2694 As String
End Class
