' Default instances for the application project, which has none of its own.
Public Module DefaultInstances
    Public ReadOnly Property MainFrm As MainFrm
        Get
            Return My.Forms.MainFrm
        End Get
    End Property

    Public ReadOnly Property LogoFrm As LogoFrm
        Get
            Return My.Forms.LogoFrm
        End Get
    End Property

    Public ReadOnly Property EncodingFrm As EncodingFrm
        Get
            Return My.Forms.EncodingFrm
        End Get
    End Property
End Module
