<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MyContactItem
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MyContactItem))
        Me.MePictureBox = New System.Windows.Forms.PictureBox
        Me.MeTextBoxEdit = New DalsaRio.MyTextBoxEdit
        CType(Me.MePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MePictureBox
        '
        Me.MePictureBox.BackgroundImage = My.Resources.Resource1.Add
        resources.ApplyResources(Me.MePictureBox, "MePictureBox")
        Me.MePictureBox.Name = "MePictureBox"
        Me.MePictureBox.TabStop = False
        '
        'MeTextBoxEdit
        '
        resources.ApplyResources(Me.MeTextBoxEdit, "MeTextBoxEdit")
        Me.MeTextBoxEdit.Name = "MeTextBoxEdit"
        '
        'MyContactItem
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.MeTextBoxEdit)
        Me.Controls.Add(Me.MePictureBox)
        Me.Name = "MyContactItem"
        CType(Me.MePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents MeTextBoxEdit As DalsaRio.MyTextBoxEdit

End Class
Namespace My.Resources

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> Friend Class MyContactItem

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")> _
        Friend Sub New()
            MyBase.New()
        End Sub

        '<summary>
        '  Returns the cached ResourceManager instance used by this class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("DalsaRio.MyContactItem", GetType(MyContactItem).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '<summary>
        '  Overrides the current thread's CurrentUICulture property for all
        '  resource lookups using this strongly typed resource class.
        '</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend Shared ReadOnly Property MePictureBox_BackgroundImageLayout() As Global.System.Windows.Forms.ImageLayout
            Get
                Dim obj As Object = ResourceManager.GetObject("MePictureBox.BackgroundImageLayout", resourceCulture)
                Return CType(obj, Global.System.Windows.Forms.ImageLayout)
            End Get
        End Property

        Friend Shared ReadOnly Property MePictureBox_Location() As Global.System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("MePictureBox.Location", resourceCulture)
                Return CType(obj, Global.System.Drawing.Point)
            End Get
        End Property

        Friend Shared ReadOnly Property MePictureBox_Size() As Global.System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("MePictureBox.Size", resourceCulture)
                Return CType(obj, Global.System.Drawing.Size)
            End Get
        End Property

        Friend Shared ReadOnly Property MePictureBox_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("MePictureBox.TabIndex", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        Friend Shared ReadOnly Property MeTextBoxEdit_Location() As Global.System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("MeTextBoxEdit.Location", resourceCulture)
                Return CType(obj, Global.System.Drawing.Point)
            End Get
        End Property

        Friend Shared ReadOnly Property MeTextBoxEdit_Size() As Global.System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("MeTextBoxEdit.Size", resourceCulture)
                Return CType(obj, Global.System.Drawing.Size)
            End Get
        End Property

        Friend Shared ReadOnly Property MeTextBoxEdit_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("MeTextBoxEdit.TabIndex", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property
    End Class
End Namespace
