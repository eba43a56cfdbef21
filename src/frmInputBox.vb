''' <summary>
''' Small prompt with OK and Cancel. DefaultValue holds the text shown first and, after OK, the
''' entry.
''' </summary>
Public Class frmInputBox

    '##################################################################################
    'Name            : frmInputBox
    'Returns         : object of frmInputBox
    'Parameter       : ByVal pTitle         String      Window title
    '                  ByVal pPrompt        String      Text above the entry
    '                  ByVal pDefaultValue  String      Entry shown first
    'Throws          : 
    'Description     : Constructor
    '##################################################################################
    Public Sub New(ByVal pTitle As String, ByVal pPrompt As String, ByVal pDefaultValue As String)
        InitializeComponent()

        Me.Text = pTitle
        lblPrompt.Text = pPrompt
        txtValue.Text = pDefaultValue
    End Sub

    Public ReadOnly Property DefaultValue As String
        Get
            Return txtValue.Text
        End Get
    End Property
End Class
