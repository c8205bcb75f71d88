' Loads one of several wiring definition files from the application's folder and turns one of its
' sections into a map from graph code to display value. DefFileName picks the file from the graph
' type name, Load reads it through the base class, and GetDictionary then reads the loaded
' entries, so Load must run first. The wiring string serves twice: it is put into the harmonic
' file name and used as the section name in GetDictionary.
Imports System.IO

''' <summary>
''' сфђЯТЂ▓┼╝░ы
''' ┐ж┐ж╗помЖем╬■
''' </summary>
''' <remarks></remarks>
Public Class Cls_CSALWIRD
    Inherits Cls_CSALINIC

    ''' <summary>
    ''' сфђЯТЂ▌═Дгї▓┼╝░ы
    ''' </summary>
    Public Const CONST_FILE_WIRE_DEF = "wiring.def"

    Public Const CONST_FILE_WIRE_DEF_HARMONIC = "wiring_harmonic_{0}.def"
    Public Const CONST_FILE_WIRE_DEF_EVENT = "wiring_event.def"


    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The .def file of a graph type.
    ''' </summary>
    Protected Shared Function DefFileName(ByVal Arg_GraphCodeInfoName As String, ByVal Arg_Wiring As String) As String
        Dim w_FileName As String
        Select Case Arg_GraphCodeInfoName
            Case Com6315.GraphCodeInfoName(1)
                ' The wiring goes into {0}, e.g. "X" gives "wiring_harmonic_X.def" and the default
                ' empty string gives "wiring_harmonic_.def".
                w_FileName = String.Format(CONST_FILE_WIRE_DEF_HARMONIC, Arg_Wiring)
            Case Com6315.GraphCodeInfoName(2)
                w_FileName = CONST_FILE_WIRE_DEF_EVENT
            Case Else
                w_FileName = CONST_FILE_WIRE_DEF
        End Select
        Return w_FileName
    End Function

    ''' <summary>
    ''' ╗©д╞сфђЯТЂ▌═Дгї▓┼╝░ы
    ''' </summary>
    Public Sub Load(ByVal Arg_GraphCodeInfoName As String _
                     , Optional ByVal Arg_Wiring As String = "")
        Dim s_SepStrs() As String = New String() {}

        Dim w_FileName As String = DefFileName(Arg_GraphCodeInfoName, Arg_Wiring)

        Dim w_Path As String = Application.StartupPath & Path.DirectorySeparatorChar & w_FileName

        Try
            ' Definition files are read as UTF-16; a failure only shows a warning, leaving the
            ' data empty or partly loaded, so GetDictionary may then return an empty map.
            LoadFromFile(w_Path, System.Text.Encoding.Unicode)
        Catch ex As Exception
            MessageBox.Show(My.Resources.EnvLoadError, My.Resources.AppName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    Public Function GetDictionary(ByVal Arg_Wiring As String) As Dictionary(Of String, String)

        Dim Ret As New Dictionary(Of String, String)
        Dim SepStrs() As String
        Dim w_CntData As Integer
        Dim AryString As String() = New String() {}

        w_CntData = GetKeyValueArray(Arg_Wiring, AryString)

        If w_CntData > 0 Then
            For idx As Integer = 0 To w_CntData - 1

                SepStrs = Split(AryString(idx), ",")
                If SepStrs.Count >= Cls_CSALWIRD.GraphDisplay.COUNT Then

                    ' Each entry arrives as "key,value", so field 0 is the INI key and field 1 the
                    ' first comma field of its value, e.g. "V1=ON,red" maps "V1" to "ON"; a
                    ' repeated code overwrites the earlier one.
                    Ret(SepStrs(Cls_CSALWIRD.GraphDisplay.GRAPH_CODE)) = SepStrs(Cls_CSALWIRD.GraphDisplay.GRAPH_DISPLAY)

                End If
            Next
        End If

        Return Ret

    End Function

    ''' <summary>
    ''' сфђЯТЂ▌═ДгїШ б┐УецЙ
    ''' </summary>
    Public Enum GraphDisplay
        GRAPH_CODE
        GRAPH_DISPLAY
        COUNT
    End Enum

End Class
