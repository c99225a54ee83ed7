' Stands in for Microsoft Excel, which cannot be had here. The program creates it with
' CreateObject("Excel.Application") (Recursos.Comun.Office.ExportaAExcel), which on this VB runtime
' finds the class below by its ProgId in any .dll of the program's folder. It has only the members
' the export calls, and writes each sheet (values, merged ranges, fonts, colours, alignment, widths)
' to an HTML file: in the user's documents as <sheet name>.html when Excel is made visible, or where
' the book is saved.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Xml.Linq

<ProgId("Excel.Application")>
Public Class Aplicacion
    Public ReadOnly Property Workbooks As New Libros

    ' Showing Excel shows its books: each sheet is written out
    Public WriteOnly Property Visible As Boolean
        Set(ByVal value As Boolean)
            If Not value Then Return
            For Each libro As Libro In Workbooks.Lista
                Dim ruta As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), libro.ActiveSheet.Name & ".html")
                libro.ActiveSheet.Escribe(ruta)
                Console.WriteLine("Excel: folla gardada en " & ruta)
            Next
        End Set
    End Property

    ''' <summary>
    ''' Quit does nothing here, unlike Excel, which closes the application.
    ''' </summary>
    Public Sub Quit()
    End Sub
End Class

Public Class Libros
    Friend ReadOnly Lista As New List(Of Libro)

    Public Function Add() As Libro
        Lista.Add(New Libro)
        Return Lista.Last()
    End Function
End Class

Public Class Libro
    Public ReadOnly Property ActiveSheet As New Folla

    ' As Excel, adds the file type's extension when the name has none
    Public Sub SaveAs(ByVal ruta As String)
        If Path.GetExtension(ruta) = "" Then ruta &= ".html"
        ActiveSheet.Escribe(ruta)
    End Sub
End Class

Public Class Folla
    ' The colours of Excel's default palette (ColorIndex) that the export uses
    Private Shared ReadOnly Paleta As New Dictionary(Of Integer, String) From {
        {1, "000000"}, {2, "FFFFFF"}, {5, "0000FF"}, {6, "FFFF00"}, {11, "000080"},
        {34, "CCFFFF"}, {36, "FFFF99"}, {37, "99CCFF"}, {45, "FF9900"}}

    Friend ReadOnly Celas As New Dictionary(Of (Integer, Integer), Cela)
    Friend ReadOnly Combinadas As New List(Of Rango)
    Friend ReadOnly Anchos As New Dictionary(Of Integer, Double)

    ''' <summary>
    ''' A new sheet has no name here (Nothing), unlike Excel, which names new sheets; with no name
    ''' set, Visible writes to a file called ".html".
    ''' </summary>
    Public Property Name As String

    Public ReadOnly Property Cells(ByVal fila As Integer, ByVal columna As Integer) As Rango
        Get
            Return New Rango(Me, fila, columna, fila, columna)
        End Get
    End Property

    Public ReadOnly Property Range(ByVal cela1 As Rango, ByVal cela2 As Rango) As Rango
        Get
            Return New Rango(Me, Math.Min(cela1.F1, cela2.F1), Math.Min(cela1.C1, cela2.C1), Math.Max(cela1.F2, cela2.F2), Math.Max(cela1.C2, cela2.C2))
        End Get
    End Property

    Public ReadOnly Property Columns As New Columnas(Me)

    Friend Function CogeCela(ByVal fila As Integer, ByVal columna As Integer) As Cela
        If Not Celas.ContainsKey((fila, columna)) Then Celas((fila, columna)) = New Cela
        Return Celas((fila, columna))
    End Function

    ''' <summary>
    ''' Indexes outside these nine give no colour here, while Excel's palette has 56 entries.
    ''' </summary>
    Private Shared Function Cor(ByVal indice As Integer) As String
        Return If(Paleta.ContainsKey(indice), "#" & Paleta(indice), Nothing)
    End Function

    ' The sheet as one table, from A1 to the last cell used; each cell's address is its title
    Friend Sub Escribe(ByVal ruta As String)
        Dim filas As Integer = Celas.Keys.Select(Function(k) k.Item1).Concat(Combinadas.Select(Function(r) r.F2)).DefaultIfEmpty(0).Max()
        Dim columnas As Integer = Celas.Keys.Select(Function(k) k.Item2).Concat(Combinadas.Select(Function(r) r.C2)).DefaultIfEmpty(0).Max()
        Dim taboa As New XElement("table", New XAttribute("style", "border-collapse:collapse"))

        For c As Integer = 1 To columnas
            taboa.Add(New XElement("col", If(Anchos.ContainsKey(c), New XAttribute("style", "width:" & Anchos(c) & "em"), Nothing)))
        Next
        For f As Integer = 1 To filas
            Dim tr As New XElement("tr")
            For c As Integer = 1 To columnas
                Dim fila As Integer = f, columna As Integer = c
                Dim combinada As Rango = Combinadas.FirstOrDefault(Function(r) r.Conten(fila, columna))
                If combinada IsNot Nothing AndAlso (combinada.F1 <> f OrElse combinada.C1 <> c) Then Continue For

                Dim cela As Cela = If(Celas.ContainsKey((f, c)), Celas((f, c)), New Cela)
                Dim td As New XElement("td", New XAttribute("title", Direccion(f, c)))
                If combinada IsNot Nothing Then
                    If combinada.C2 > c Then td.Add(New XAttribute("colspan", combinada.C2 - c + 1))
                    If combinada.F2 > f Then td.Add(New XAttribute("rowspan", combinada.F2 - f + 1))
                End If
                Dim estilo As New List(Of String) From {"border:1px solid #D0D7E5"}
                If cela.Fonte <> "" Then estilo.Add("font-family:" & cela.Fonte)
                If cela.Tamano <> 0 Then estilo.Add("font-size:" & cela.Tamano & "pt")
                If cela.Negrita Then estilo.Add("font-weight:bold")
                If cela.Cursiva Then estilo.Add("font-style:italic")
                If cela.Subliñado <> 0 Then estilo.Add("text-decoration:underline")
                If Cor(cela.CorTexto) IsNot Nothing Then estilo.Add("color:" & Cor(cela.CorTexto))
                If Cor(cela.CorFondo) IsNot Nothing Then estilo.Add("background-color:" & Cor(cela.CorFondo))
                Select Case cela.Aliñacion
                    Case -4108 : estilo.Add("text-align:center")
                    Case -4152 : estilo.Add("text-align:right")
                End Select
                estilo.Add(If(cela.Axustar, "white-space:normal", "white-space:nowrap"))
                td.Add(New XAttribute("style", String.Join(";", estilo)), cela.Texto)
                tr.Add(td)
            Next
            taboa.Add(tr)
        Next

        Dim documento As New XDocument(New XElement("html",
            New XElement("head", New XElement("meta", New XAttribute("charset", "utf-8")), New XElement("title", Name)),
            New XElement("body", taboa)))
        documento.Save(ruta)
    End Sub

    ' A1 style: column letters and row number
    Private Shared Function Direccion(ByVal fila As Integer, ByVal columna As Integer) As String
        Dim letras As String = ""
        Do While columna > 0
            letras = Chr(Asc("A") + (columna - 1) Mod 26) & letras
            columna = (columna - 1) \ 26
        Loop
        Return letras & fila
    End Function
End Class

Public Class Cela
    Public Valor As Object
    Public Fonte As String = ""
    Public Tamano As Double
    Public Negrita, Cursiva, Axustar As Boolean
    Public Subliñado, CorTexto, CorFondo, Aliñacion As Integer
    Public Formato As String = ""

    Friend ReadOnly Property Texto As String
        Get
            If Valor Is Nothing OrElse TypeOf Valor Is DBNull Then Return ""
            ' NumberFormat is used as a .NET format string, not as an Excel format code, so a code
            ' such as "@" prints literally instead of meaning text.
            If Formato <> "" AndAlso TypeOf Valor Is IFormattable Then Return DirectCast(Valor, IFormattable).ToString(Formato, Nothing)
            Return Valor.ToString()
        End Get
    End Property
End Class

Public Class Rango
    Friend ReadOnly Folla As Folla
    Friend ReadOnly F1, C1, F2, C2 As Integer

    Friend Sub New(ByVal folla As Folla, ByVal f1 As Integer, ByVal c1 As Integer, ByVal f2 As Integer, ByVal c2 As Integer)
        Me.Folla = folla
        Me.F1 = f1 : Me.C1 = c1 : Me.F2 = f2 : Me.C2 = c2
    End Sub

    Friend Function Conten(ByVal fila As Integer, ByVal columna As Integer) As Boolean
        Return fila >= F1 AndAlso fila <= F2 AndAlso columna >= C1 AndAlso columna <= C2
    End Function

    Friend Sub Cada(ByVal accion As Action(Of Cela))
        For f As Integer = F1 To F2
            For c As Integer = C1 To C2
                accion(Folla.CogeCela(f, c))
            Next
        Next
    End Sub

    ''' <summary>
    ''' Value can only be written here; Excel's can also be read.
    ''' </summary>
    Public WriteOnly Property Value As Object
        Set(ByVal value As Object)
            Cada(Sub(cela) cela.Valor = value)
        End Set
    End Property

    Public WriteOnly Property HorizontalAlignment As Integer
        Set(ByVal value As Integer)
            Cada(Sub(cela) cela.Aliñacion = value)
        End Set
    End Property

    Public WriteOnly Property WrapText As Boolean
        Set(ByVal value As Boolean)
            Cada(Sub(cela) cela.Axustar = value)
        End Set
    End Property

    Public WriteOnly Property NumberFormat As String
        Set(ByVal value As String)
            Cada(Sub(cela) cela.Formato = value)
        End Set
    End Property

    Public WriteOnly Property ColumnWidth As Double
        Set(ByVal value As Double)
            For c As Integer = C1 To C2
                Folla.Anchos(c) = value
            Next
        End Set
    End Property

    Public ReadOnly Property Font As New Fonte(Me)
    Public ReadOnly Property Interior As New Interior(Me)

    ''' <summary>
    ''' Every merged cell keeps its value here, though only the top-left one is written, whereas
    ''' Excel keeps only the top-left value when merging.
    ''' </summary>
    Public Sub Merge()
        Folla.Combinadas.Add(Me)
    End Sub

    ' Only xlToLeft (-4159), the one the export uses: the cells on the right of each row move into the gap
    Public Sub Delete(ByVal desprazamento As Integer)
        Dim ancho As Integer = C2 - C1 + 1
        For f As Integer = F1 To F2
            Dim fila As Integer = f
            For Each c As Integer In Folla.Celas.Keys.Where(Function(k) k.Item1 = fila AndAlso k.Item2 >= C1).Select(Function(k) k.Item2).OrderBy(Function(x) x).ToList()
                If c > C2 Then Folla.Celas((f, c - ancho)) = Folla.Celas((f, c))
                Folla.Celas.Remove((f, c))
            Next
        Next
    End Sub
End Class

Public Class Fonte
    Private ReadOnly myRango As Rango

    Friend Sub New(ByVal rango As Rango)
        myRango = rango
    End Sub

    Public WriteOnly Property Name As String
        Set(ByVal value As String)
            myRango.Cada(Sub(cela) cela.Fonte = value)
        End Set
    End Property

    Public WriteOnly Property Size As Double
        Set(ByVal value As Double)
            myRango.Cada(Sub(cela) cela.Tamano = value)
        End Set
    End Property

    Public WriteOnly Property Bold As Boolean
        Set(ByVal value As Boolean)
            myRango.Cada(Sub(cela) cela.Negrita = value)
        End Set
    End Property

    Public WriteOnly Property Italic As Boolean
        Set(ByVal value As Boolean)
            myRango.Cada(Sub(cela) cela.Cursiva = value)
        End Set
    End Property

    Public WriteOnly Property Underline As Integer
        Set(ByVal value As Integer)
            myRango.Cada(Sub(cela) cela.Subliñado = value)
        End Set
    End Property

    Public WriteOnly Property ColorIndex As Integer
        Set(ByVal value As Integer)
            myRango.Cada(Sub(cela) cela.CorTexto = value)
        End Set
    End Property
End Class

Public Class Interior
    Private ReadOnly myRango As Rango

    Friend Sub New(ByVal rango As Rango)
        myRango = rango
    End Sub

    Public WriteOnly Property ColorIndex As Integer
        Set(ByVal value As Integer)
            myRango.Cada(Sub(cela) cela.CorFondo = value)
        End Set
    End Property
End Class

Public Class Columnas
    Private ReadOnly myFolla As Folla

    Friend Sub New(ByVal folla As Folla)
        myFolla = folla
    End Sub

    ' Fitted columns take the width of their contents, as the page draws them
    Public Sub AutoFit()
        myFolla.Anchos.Clear()
    End Sub
End Class
