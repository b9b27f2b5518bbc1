' Stand-in for FastReport's Report, which no package registry reached here serves: only the members
' that Sumář calls, written from its calls. A template (.frx) is plain XML:
'   <Report>
'     <Dictionary><DataSource Name="stitek"><Column Name="cena" DataType="System.Double"/>...</DataSource></Dictionary>
'     <Page><Text Left="0" Top="0" Width="300" Height="25" Text="[stitek.cena]"/>...</Page>
'   </Report>
' Positions and sizes are in the printer's page units; [table.column] in a text stands for that column's value.
' The report designer is a whole program and is not rebuilt: Design only saves the template.

Public Class Report

    Public Property FileName As String = ""

    Private Sablona As XElement = <Report><Dictionary/><Page/></Report>
    Private ReadOnly Zdroje As New Dictionary(Of String, DataSource)
    Private ReadOnly Stranky As New List(Of List(Of KeyValuePair(Of RectangleF, String)))

    Public Sub Load(fileName As String)
        Sablona = XElement.Load(fileName)
        Me.FileName = fileName
    End Sub

    ''' <summary>Registers each table of the DataSet as a data source under the table's name.</summary>
    Public Sub RegisterData(data As DataSet, name As String)
        For Each tabulka As DataTable In data.Tables
            Zdroje(tabulka.TableName) = New DataSource(tabulka)
        Next
    End Sub

    Public Function GetDataSource(name As String) As DataSource
        Return Zdroje(name)
    End Function

    ''' <summary>Builds a page for each row of each enabled data source.</summary>
    Public Sub Prepare(append As Boolean)
        If Not append Then Stranky.Clear()
        For Each zdroj As DataSource In Zdroje.Values
            If Not zdroj.Enabled Then Continue For
            For Each radek As DataRow In zdroj.Table.Rows
                Dim stranka As New List(Of KeyValuePair(Of RectangleF, String))
                For Each text As XElement In Sablona.Element("Page").Elements("Text")
                    Dim obdelnik As New RectangleF(Val(text.@Left), Val(text.@Top), Val(text.@Width), Val(text.@Height))
                    Dim hodnota As String = Regex.Replace(text.@Text, "\[(\w+)\.(\w+)\]",
                        Function(m) If(m.Groups(1).Value = zdroj.Table.TableName AndAlso zdroj.Table.Columns.Contains(m.Groups(2).Value),
                                       radek(m.Groups(2).Value).ToString, m.Value))
                    stranka.Add(New KeyValuePair(Of RectangleF, String)(obdelnik, hodnota))
                Next
                Stranky.Add(stranka)
            Next
        Next
    End Sub

    ''' <summary>Prints the prepared pages on the printer that the settings name.</summary>
    Public Sub PrintPrepared(settings As PrinterSettings)
        Using dokument As New PrintDocument, pismo As New Font(FontFamily.GenericSansSerif, 12)
            dokument.PrinterSettings = settings
            Dim cislo As Integer = 0
            AddHandler dokument.PrintPage,
                Sub(sender, e)
                    For Each text As KeyValuePair(Of RectangleF, String) In Stranky(cislo)
                        e.Graphics.DrawString(text.Value, pismo, Brushes.Black, text.Key, New StringFormat(StringFormatFlags.NoClip))
                    Next
                    cislo += 1
                    e.HasMorePages = cislo < Stranky.Count
                End Sub
            dokument.Print()
        End Using
    End Sub

    ''' <summary>
    ''' Saves the template to FileName with the registered schema and, where the page has no text yet,
    ''' a text for each registered column.
    ''' </summary>
    Public Sub Design()
        Dim slovnik As XElement = Sablona.Element("Dictionary")
        Dim stranka As XElement = Sablona.Element("Page")
        Dim prazdna As Boolean = Not stranka.HasElements
        slovnik.RemoveAll()
        For Each zdroj As DataSource In Zdroje.Values
            Dim popis As XElement = <DataSource Name=<%= zdroj.Table.TableName %>/>
            For Each sloupec As DataColumn In zdroj.Table.Columns
                popis.Add(<Column Name=<%= sloupec.ColumnName %> DataType=<%= sloupec.DataType.FullName %>/>)
                If prazdna Then
                    stranka.Add(<Text Left="0" Top=<%= stranka.Elements.Count * 30 %> Width="300" Height="25"
                                    Text=<%= "[" & zdroj.Table.TableName & "." & sloupec.ColumnName & "]" %>/>)
                End If
            Next
            slovnik.Add(popis)
        Next
        Sablona.Save(FileName)
    End Sub
End Class

''' <summary>A registered table; Enabled says whether Prepare uses it.</summary>
Public Class DataSource

    Public Property Enabled As Boolean
    Friend ReadOnly Table As DataTable

    Friend Sub New(table As DataTable)
        Me.Table = table
    End Sub
End Class
