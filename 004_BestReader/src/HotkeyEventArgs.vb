''' <summary>
''' Carries a hotkey's key and modifier to event handlers as read-only values; the constructor sets
''' both, replacing the initial Keys.KeyCode value of mKey.
''' </summary>
Public Class HotkeyEventArgs
    Inherits EventArgs

    Private mKey As System.Windows.Forms.Keys = Windows.Forms.Keys.KeyCode
    Private mModifier As HotkeyModifierDefinition
    Public ReadOnly Property Key() As System.Windows.Forms.Keys
        Get
            Return mKey
        End Get
    End Property
    Public ReadOnly Property Modifier() As HotkeyModifierDefinition
        Get
            Return mModifier
        End Get
    End Property
    Public Sub New(ByVal Key As System.Windows.Forms.Keys, ByVal Modifier As HotkeyModifierDefinition)
        mKey = Key
        mModifier = Modifier
    End Sub

End Class
