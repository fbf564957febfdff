Option Explicit On
Option Strict On
Option Infer Off

Imports IxmeTro.WombatSDK

Public Enum Types
    ''' <summary>
    ''' As the first member, Darkness holds value 0, the enum default.
    ''' </summary>
    Darkness 'skip first id to enable default timers


End Enum
