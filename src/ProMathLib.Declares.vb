Partial Module ProMathLib


    '+++++++++++++++++++++++++++++++++++++++++++
    Declare Function Inp32 Lib "InpOut32.dll" Alias "Inp32" (ByVal Port As Short) As Short

    '+++++++++++++++++++++++++++++++++++++++++++
    Declare Sub Out32 Lib "InpOut32.dll" Alias "Out32" (ByVal Port As Short, ByVal value As Short)

    '++++++++++++++++++++++++++++++++++++++++++++++
    Declare Function PEvset Lib "Pesgo32.ocx" (ByVal hObject As Short, ByVal nProperty As Short, ByRef lpvData As Integer, ByVal nItems As Short) As Short

End Module
