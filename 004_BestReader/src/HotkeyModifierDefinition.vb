''' <summary>
''' 热键的修饰键，取值与 RegisterHotKey 的 MOD_ALT、MOD_CONTROL、MOD_SHIFT、MOD_WIN 相同，可以相加。
''' </summary>
<Flags()> _
Public Enum HotkeyModifierDefinition
    None = 0
    Alt = 1
    Control = 2
    Shift = 4
    Win = 8
End Enum
