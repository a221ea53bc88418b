''' <summary>
''' Supplies the runtime Type of several Windows Forms components and of Object, so that Envelope
''' can compare them with its destination type. Each getter builds a new instance every time it is
''' read and returns that instance's GetType, so reading FormType, for example, constructs a Form.
''' </summary>
Public Class ObjectsTypes

    Public Shared ReadOnly Property ButtonType As Type
        Get
            Dim bu As System.Windows.Forms.Button = New System.Windows.Forms.Button()
            Return bu.GetType
        End Get
    End Property

    Public Shared ReadOnly Property ToolStripStatusLabelType As Type
        Get
            Dim bu As System.Windows.Forms.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
            Return bu.GetType
        End Get
    End Property

    Public Shared ReadOnly Property LabelType As Type
        Get
            Dim bu As System.Windows.Forms.Label = New System.Windows.Forms.Label()
            Return bu.GetType
        End Get
    End Property

    Public Shared ReadOnly Property NotifyIconType As Type
        Get
            Dim bu As System.Windows.Forms.NotifyIcon = New System.Windows.Forms.NotifyIcon()
            Return bu.GetType
        End Get
    End Property


    Public Shared ReadOnly Property ComboBoxType As Type
        Get
            Dim bu As System.Windows.Forms.ComboBox = New System.Windows.Forms.ComboBox()
            Return bu.GetType
        End Get
    End Property

    ''' <summary>
    ''' Envelope compares against this with Equals, which is an exact match, so only a plain
    ''' System.Object counts as the wildcard that matches every receiver.
    ''' </summary>
    Public Shared ReadOnly Property ObjectType As Type
        Get
            Dim obj As Object = New Object()
            Return obj.GetType
        End Get
    End Property

    Public Shared ReadOnly Property FormType As Type
        Get
            Dim bu As System.Windows.Forms.Form = New System.Windows.Forms.Form()
            Return bu.GetType
        End Get
    End Property


End Class
