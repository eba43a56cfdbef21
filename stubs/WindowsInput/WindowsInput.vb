' Stand-in for the InputSimulator library (namespace WindowsInput), which the package registry here
' does not serve. Pressing keys on the desktop is a device's work: this stand-in writes each key
' event it gets to standard output, so a run shows what would be sent.
Namespace WindowsInput

    ''' <summary>
    ''' Windows virtual-key codes, by the names users type.
    ''' </summary>
    Public Enum VirtualKeyCode
        ''' <summary>
        ''' Fewer codes than the library's enum, which also has keys such as BROWSER_BACK and
        ''' OEM_102.
        ''' </summary>
        LBUTTON = &H1
        RBUTTON = &H2
        CANCEL = &H3
        MBUTTON = &H4
        BACK = &H8
        TAB = &H9
        CLEAR = &HC
        [RETURN] = &HD
        SHIFT = &H10
        CONTROL = &H11
        MENU = &H12
        PAUSE = &H13
        CAPITAL = &H14
        ESCAPE = &H1B
        SPACE = &H20
        PRIOR = &H21
        [NEXT] = &H22
        [END] = &H23
        HOME = &H24
        LEFT = &H25
        UP = &H26
        RIGHT = &H27
        DOWN = &H28
        [SELECT] = &H29
        PRINT = &H2A
        EXECUTE = &H2B
        SNAPSHOT = &H2C
        INSERT = &H2D
        DELETE = &H2E
        HELP = &H2F
        VK_0 = &H30
        VK_1
        VK_2
        VK_3
        VK_4
        VK_5
        VK_6
        VK_7
        VK_8
        VK_9
        VK_A = &H41
        VK_B
        VK_C
        VK_D
        VK_E
        VK_F
        VK_G
        VK_H
        VK_I
        VK_J
        VK_K
        VK_L
        VK_M
        VK_N
        VK_O
        VK_P
        VK_Q
        VK_R
        VK_S
        VK_T
        VK_U
        VK_V
        VK_W
        VK_X
        VK_Y
        VK_Z
        LWIN = &H5B
        RWIN = &H5C
        APPS = &H5D
        SLEEP = &H5F
        NUMPAD0 = &H60
        NUMPAD1
        NUMPAD2
        NUMPAD3
        NUMPAD4
        NUMPAD5
        NUMPAD6
        NUMPAD7
        NUMPAD8
        NUMPAD9
        MULTIPLY = &H6A
        ADD = &H6B
        SEPARATOR = &H6C
        SUBTRACT = &H6D
        [DECIMAL] = &H6E
        DIVIDE = &H6F
        F1 = &H70
        F2
        F3
        F4
        F5
        F6
        F7
        F8
        F9
        F10
        F11
        F12
        F13
        F14
        F15
        F16
        F17
        F18
        F19
        F20
        F21
        F22
        F23
        F24
        NUMLOCK = &H90
        SCROLL = &H91
        LSHIFT = &HA0
        RSHIFT = &HA1
        LCONTROL = &HA2
        RCONTROL = &HA3
        LMENU = &HA4
        RMENU = &HA5
        VOLUME_MUTE = &HAD
        VOLUME_DOWN = &HAE
        VOLUME_UP = &HAF
        MEDIA_NEXT_TRACK = &HB0
        MEDIA_PREV_TRACK = &HB1
        MEDIA_STOP = &HB2
        MEDIA_PLAY_PAUSE = &HB3
        OEM_1 = &HBA
        OEM_PLUS = &HBB
        OEM_COMMA = &HBC
        OEM_MINUS = &HBD
        OEM_PERIOD = &HBE
        OEM_2 = &HBF
        OEM_3 = &HC0
        OEM_4 = &HDB
        OEM_5 = &HDC
        OEM_6 = &HDD
        OEM_7 = &HDE
    End Enum

    Public Module InputSimulator
        ''' <summary>
        ''' Only prints the member name, as "key down VK_C", where the library sends a real key-down
        ''' through SendInput; a value outside the enum prints as its number.
        ''' </summary>
        Public Sub SimulateKeyDown(ByVal keyCode As VirtualKeyCode)
            Console.WriteLine("key down " & keyCode.ToString())
        End Sub

        Public Sub SimulateKeyUp(ByVal keyCode As VirtualKeyCode)
            Console.WriteLine("key up " & keyCode.ToString())
        End Sub
    End Module

End Namespace
