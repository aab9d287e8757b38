''' <summary>
''' Stand-in for the log levels of V15_LibClasesVB, which is not to be had: 0, none (the production
''' level), up to 3, the highest.
''' </summary>
Public Enum enuNivelLog
    Sin
    Bajo
    Medio
    Alto
End Enum
