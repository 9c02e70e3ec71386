' The SQL texts of EwImageManager (EwImageManagerSQL.resx).
Namespace My.Resources

    Friend Class EwImageManagerSQL

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("Prinevia.EasyWork.Core.EwImageManagerSQL", GetType(EwImageManagerSQL).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend Shared ReadOnly Property GetAfbeeldingByNaam() As String
            Get
                Return ResourceManager.GetString("GetAfbeeldingByNaam")
            End Get
        End Property

        Friend Shared ReadOnly Property GetArtikelAfbeelding() As String
            Get
                Return ResourceManager.GetString("GetArtikelAfbeelding")
            End Get
        End Property

        Friend Shared ReadOnly Property SaveArtikelImage() As String
            Get
                Return ResourceManager.GetString("SaveArtikelImage")
            End Get
        End Property

    End Class

End Namespace
