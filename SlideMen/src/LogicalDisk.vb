Namespace ROOT.CIMV2

    ''' <summary>
    ''' Laufwerksangaben (Win32_LogicalDisk) über System.IO.DriveInfo, da WMI unter Mono fehlt.
    ''' </summary>
    Public Class LogicalDisk

        Private Laufwerk As System.IO.DriveInfo

        Public Sub New(ByVal DeviceId As String)
            Laufwerk = New System.IO.DriveInfo(DeviceId)
        End Sub

        ''' <summary>True, wenn das Laufwerk nicht bereit ist und keinen freien Platz meldet.</summary>
        Public ReadOnly Property IsFreeSpaceNull() As Boolean
            Get
                Return Not Laufwerk.IsReady
            End Get
        End Property

        Public ReadOnly Property VolumeName() As String
            Get
                Return Laufwerk.VolumeLabel
            End Get
        End Property

    End Class

End Namespace
