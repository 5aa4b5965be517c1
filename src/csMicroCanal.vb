Imports System.Math

''' <summary>
''' Объект Rendario Micro Canal Floor.
''' Наследует класс Rendario.
''' </summary>
''' <remarks></remarks>
Public Class csMicroCanal
    Inherits csRendario

    ''' <summary>
    ''' A marker entry, not a grille colour. It is the only standard colour, so choosing it gives
    ''' digit 0 and leaves the colour out of the code.
    ''' </summary>
    Private Const L_NO As String = "..."

    'Инициализация радиаторов Rendario Micro Canal Floor.
    Public Overrides Sub Initialize()
        ' Calculate_All is not overridden here, so pricing follows csRendario.
        Info = New PRODUCT_DESC
        LotusInfo = New LOTUS_DESC
        'Задаем имя серии
        Info.sName = "Micro Canal Floor"
        Info.sFullName = "Радиатор Rendario " & Info.sName
        'Задаем префикс кода
        Info.sPrefix = "MIRF"


        'Задаем типы решеток и их цвета
        ReDim Info.sGrille(0)
        Info.sGrille(0).sGrille = "SSS"
        Info.sGrille(0).sColors = RENDARIO_ALL_GRILLES_COLORS
        'Задаем стандартные цвета решеток
        Info.sStandartColors = New String() {L_NO}
        ' Array.Resize puts a new, longer array into sColors, so the Sort below reorders that copy
        ' and leaves RENDARIO_ALL_GRILLES_COLORS as it was.
        Array.Resize(Info.sGrille(0).sColors, Info.sGrille(0).sColors.Length + 1)
        Info.sGrille(0).sColors(Info.sGrille(0).sColors.Length - 1) = L_NO
        Array.Sort(Info.sGrille(0).sColors)


        'Задаем типы, пределы высот и стандартные длины
        ReDim Info.uDimensionType(0)
        Info.uDimensionType(0).sType = "14"
        ReDim Info.uDimensionType(0).uHeight(0)
        Info.uDimensionType(0).uHeight(0).iHeight = 6
        ReDim Info.uDimensionType(0).uHeight(0).iLength(4)
        Info.uDimensionType(0).uHeight(0).iLength(0) = 60
        Info.uDimensionType(0).uHeight(0).iLength(1) = 95
        Info.uDimensionType(0).uHeight(0).iLength(2) = 130
        Info.uDimensionType(0).uHeight(0).iLength(3) = 165
        Info.uDimensionType(0).uHeight(0).iLength(4) = 200
        'Задаем информацию для Lotus
        LotusInfo.sGroup = "Радиаторы RENDARIO"
        LotusInfo.sDiscount = "Радиаторы RENDARIO"


    End Sub

    'Функция формирования кода изделия из входных данных.
    Public Overrides Function Make_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Dim sTempCode As String

        'Если прибор использует решетки другого цвета
        sTempCode = Info.sPrefix
        If Array.IndexOf(Info.sStandartColors, uIn.sGrilleColor) >= 0 Then
            sTempCode = sTempCode & "0"
        Else
            sTempCode = sTempCode & "1"
        End If
        sTempCode = sTempCode & "." & Format(uIn.iHeight, RENDARIO_000)
        sTempCode = sTempCode & Format(uIn.iLength, RENDARIO_000)
        sTempCode = sTempCode & uIn.sType

        ' Any other colour is written after the type, e.g. MIRF1.<height><length>14.<colour>/SSS.
        If Array.IndexOf(Info.sStandartColors, uIn.sGrilleColor) < 0 Then
            sTempCode = sTempCode & "." & uIn.sGrilleColor
        End If
        sTempCode = sTempCode & "/" & uIn.sGrille
        Make_Code = sTempCode
    End Function

    'Функция формирования изделия для Rendario Micro Canal Floor (alpha БД).
    Public Overrides Function Make_Search_Code(ByVal uIn As IN_PRODUCT_DESC) As String
        Dim sTempCode As String

        ' Keeps the digit but drops the colour and grille, so all non-standard colours share one
        ' price row.
        sTempCode = Info.sPrefix

        'Если прибор использует решетки другого цвета
        If Array.IndexOf(Info.sStandartColors, uIn.sGrilleColor) >= 0 Then
            sTempCode = sTempCode & "0"
        Else
            sTempCode = sTempCode & "1"
        End If
        sTempCode = sTempCode & "." & Format(uIn.iHeight, RENDARIO_000)
        sTempCode = sTempCode & Format(uIn.iLength, RENDARIO_000)
        sTempCode = sTempCode & uIn.sType

        Make_Search_Code = sTempCode
    End Function
End Class
