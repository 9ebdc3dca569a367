Imports System.Reflection

	
Public Class AssemblyInfo

    ''' <summary>
    '''  Tipo utilizado para cargar los valores de la información del ensamblado
    ''' </summary>
    Private myType As Type




    Public Sub New()

        'Inicializar objeto AssemblyInfo con el frmMAIN

        myType = GetType(CALVALIN.frmMAIN)

    End Sub

    Public ReadOnly Property AsmName() As String
        Get

            'Obtener el Nombre del Ensamblado

            Return myType.Assembly.GetName().Name

        End Get

    End Property

    Public ReadOnly Property AsmFQName() As String

        Get

            'Obtener el Nombre Completo del Ensamblado

            Return myType.Assembly.GetName().FullName

        End Get

    End Property

    Public ReadOnly Property CodeBase() As String

        Get

            'Obtener la ruta o código para encontrar el ensamblado.

            Return myType.Assembly.CodeBase

        End Get

    End Property

    Public ReadOnly Property Copyright() As String

        Get

            'Obtener información de Derechos de Autor.

            'Obtener la ''Atribute'' del Ensamblado 

            Dim customAttributes As Object() = myType.Assembly.GetCustomAttributes(GetType(AssemblyCopyrightAttribute), False)

            Dim at As AssemblyCopyrightAttribute = CType(customAttributes(0), AssemblyCopyrightAttribute)

            'Recuperar la información de Derechos de Autor del objeto ''Atribute''

            Return at.Copyright

        End Get

    End Property

    Public ReadOnly Property Company() As String

        Get

            'Obtener la Compañía productora del Ensamblado

            'Obtener la ''Atribute'' del Ensamblado 

            Dim customAttributes As Object() = myType.Assembly.GetCustomAttributes(GetType(AssemblyCompanyAttribute), False)

            Dim at As AssemblyCompanyAttribute = CType(customAttributes(0), AssemblyCompanyAttribute)

            'Recuperar la información de la Compañía del objeto ''Atribute''

            Return at.Company

        End Get

    End Property

    Public ReadOnly Property Description() As String

        Get

            'Recuperar la descripción del producto

            'Obtener la ''Atribute'' del Ensamblado 

            Dim customAttributes As Object() = myType.Assembly.GetCustomAttributes(GetType(AssemblyDescriptionAttribute), False)

            Dim at As AssemblyDescriptionAttribute = CType(customAttributes(0), AssemblyDescriptionAttribute)

            'Recuperar la información de la Descripción del objeto ''Atribute''

            Return at.Description

        End Get

    End Property

    Public ReadOnly Property Product() As String

        Get

            'Recuperar el nombre del producto 

            'Obtener la ''Atribute'' del Ensamblado 

            Dim customAttributes As Object() = myType.Assembly.GetCustomAttributes(GetType(AssemblyProductAttribute), False)

            Dim at As AssemblyProductAttribute = CType(customAttributes(0), AssemblyProductAttribute)

            'Recuperar la información del Producto del objeto ''Atribute''

            Return at.Product

        End Get

    End Property

    Public ReadOnly Property Title() As String

        Get

            'Recuperar el título del producto

            'Obtener la ''Atribute'' del Ensamblado 

            Dim customAttributes As Object() = myType.Assembly.GetCustomAttributes(GetType(AssemblyTitleAttribute), False)

            Dim at As AssemblyTitleAttribute = CType(customAttributes(0), AssemblyTitleAttribute)

            'Recuperar la información del Título del objeto ''Atribute''

            Return at.Title

        End Get

    End Property

    Public ReadOnly Property Version() As String

        Get

            'Obtener la versión del Ensamblado

            Return myType.Assembly.GetName().Version.ToString()

        End Get

    End Property

End Class
