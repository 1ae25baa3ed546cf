Option Strict On
Option Explicit On

Namespace Properties

    ''' <summary>
    ''' The program's resource strings, read from the embedded Resources.resx. Each property looks
    ''' its string up on every call, in Culture, or in the current UI culture while Culture is
    ''' Nothing.
    ''' </summary>
    Public Class Resources

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        ''' <summary>
        ''' The ResourceManager over the embedded Resources.resx, made on first use.
        ''' </summary>
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    resourceMan = New Global.System.Resources.ResourceManager("pmResources.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        ''' <summary>
        ''' The culture of every lookup; Nothing follows the current UI culture.
        ''' </summary>
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        ''' <summary>
        ''' The display label of a long exit, "Long Exit".
        ''' </summary>
        Public Shared ReadOnly Property DISPLAY_TRADE_TYPE_LONG_EXIT() As String
            Get
                Return ResourceManager.GetString("DISPLAY_TRADE_TYPE_LONG_EXIT", resourceCulture)
            End Get
        End Property

        ''' <summary>
        ''' The display label of a short exit, "Short Exit".
        ''' </summary>
        Public Shared ReadOnly Property DISPLAY_TRADE_TYPE_SHORT_EXIT() As String
            Get
                Return ResourceManager.GetString("DISPLAY_TRADE_TYPE_SHORT_EXIT", resourceCulture)
            End Get
        End Property

    End Class

End Namespace
