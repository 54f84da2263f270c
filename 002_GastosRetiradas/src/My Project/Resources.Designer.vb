Namespace My.Resources

    ''' <summary>
    ''' The strings of My Project\Resources.resx: the employee queries and the names of their fields.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager
        Private resourceCulture As Global.System.Globalization.CultureInfo

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("GastosRetiradas.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property CargarPanelesEmpleados() As String
            Get
                Return ResourceManager.GetString("CargarPanelesEmpleados", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CondicionComplementariaEmpleados() As String
            Get
                Return ResourceManager.GetString("CondicionComplementariaEmpleados", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CampoEmpleado() As String
            Get
                Return ResourceManager.GetString("CampoEmpleado", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FinCondicionEmpleado() As String
            Get
                Return ResourceManager.GetString("FinCondicionEmpleado", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property ObtenerTituloEmpleados() As String
            Get
                Return ResourceManager.GetString("ObtenerTituloEmpleados", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CampoDescripcionTitulo() As String
            Get
                Return ResourceManager.GetString("CampoDescripcionTitulo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CampoDescripcion() As String
            Get
                Return ResourceManager.GetString("CampoDescripcion", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CampoNombre() As String
            Get
                Return ResourceManager.GetString("CampoNombre", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CampoCodigo() As String
            Get
                Return ResourceManager.GetString("CampoCodigo", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CampoFoto() As String
            Get
                Return ResourceManager.GetString("CampoFoto", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CampoColor() As String
            Get
                Return ResourceManager.GetString("CampoColor", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CampoColorEmpleado() As String
            Get
                Return ResourceManager.GetString("CampoColorEmpleado", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CampoPais() As String
            Get
                Return ResourceManager.GetString("CampoPais", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property CarpetaFotos() As String
            Get
                Return ResourceManager.GetString("CarpetaFotos", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property FuenteEstandar() As String
            Get
                Return ResourceManager.GetString("FuenteEstandar", resourceCulture)
            End Get
        End Property

    End Module

End Namespace
