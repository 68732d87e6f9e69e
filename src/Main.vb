''' <summary>
''' Holds the program's shared constants, the global data the forms edit (arrays, structures and
''' flags such as DatiDaSalvare and Formatta) and small helpers. The helpers take file names apart,
''' turn decimal commas into points, remove grid rows, collect report lines in a Testo and write
''' them to a file, and format numbers into fixed-width fields. LungFrm and other forms read and
''' write these globals directly, and Assegna marks any change by setting DatiDaSalvare.
''' </summary>
Module Main

    Public Const Vers As String = "versione 2.1.a del 06.11"

    Public Const nPilMax As Int32 = 50
    Public Const nPunCam As Int32 = 50
    Public Const nPunSba As Int32 = 20
    Public Const MI As Int32 = 15

    Public FileInp, FileOut, FileRis, FileDxf As String
    Public DatiDaAssegnare As Int16
    Public Structure TraveFondazione
        Dim nPil As Int16
        Dim Btra As Single
        Dim Itra As Single
        Dim Etra As Single
        Dim kWnkl As Single
        Dim kWnkl_ As Single
        Dim NumP() As Int16 'numero del pilastro
        Dim Ltra() As Single
        Dim KB As Single
        Dim EI As Single
        Dim Lambda As Single
        Dim X() As Single
        Dim LungT As Single
        Dim nPun As Int16
        Dim Z() As Single
    End Structure

    'Dichiarazione delle variabili
    Public nDiagr As Int16
    Public nPil As Int16
    Public Btra, Itra, Etra, kWnkl As Single
    Public NumP() As Int16
    Public Ltra() As Single
    Public Q() As Single
    Public Fpil(,) As Single
    Public Mpil(,) As Single
    Public nCC As Int16
    Public Structure CondizioneCarico
        Dim Q As Single
        Dim Mpil() As Single
        Dim Fpil() As Single
        Dim W() As Single
        Dim Fi() As Single
        Dim M() As Single
        Dim V() As Single
        Dim St() As Single
    End Structure
    Public Trave As TraveFondazione
    Public CondCar() As CondizioneCarico
    Public TxtOut As Testo
    ''' <summary>
    ''' Set True by Assegna when a value changes; never cleared here.
    ''' </summary>
    Public DatiDaSalvare As Boolean
    Public Structure Testo
        Dim NumRighe As Int32
        Dim RigaCorr As Int32
        Dim Righe() As String
    End Structure

    Public ScalaL, ScalaM, ScalaV, ScalaAbb, Dist As Single


    'Variabili temporanee
    Public TmpQ() As Single
    Public TmpFpil(,) As Single
    Public TmpMpil(,) As Single
    ''' <summary>
    ''' When True, LungFrm shows lengths with two decimals.
    ''' </summary>
    Public Formatta As Boolean = True

    ''' <summary>
    ''' The parameters are untyped, so the comparison is late bound; the ByRef copy-back writes
    ''' TmpVar into the caller's variable. Modificato is only ever set to True, never cleared.
    ''' </summary>
    Public Sub Assegna(ByRef Var, ByVal TmpVar, ByRef Modificato)
        If Var = TmpVar Then Exit Sub
        Var = TmpVar
        Modificato = True
    End Sub


    ''' <summary>
    ''' Searches the reversed string so the first backslash found is the last one in the path. For
    ''' "C:\dati\a.txt" Sl is 6, and Right(NF, 5) gives "a.txt"; a path ending in a backslash gives
    ''' "".
    ''' </summary>
    Public Function NomeFileConEst(ByVal NF As String) As String
        Dim Rev As String
        Dim L As Int16
        Dim Sl As Int16
        Dim Nc As String

        Rev = RevStringa(NF)
        L = Len(NF)

        Sl = InStr(Rev, "\")
        Nc = ""
        If Sl = 0 Then
            Nc = NF
        ElseIf Sl > 1 Then
            Nc = Right(NF, Sl - 1)
        End If
        Return Nc
    End Function
    ''' <summary>
    ''' Cuts at the first point, so "a.b.txt" gives "a" and ".txt" gives "".
    ''' </summary>
    Public Function NomeFileSenzaEst(ByVal NF As String) As String
        Dim L As Int16
        Dim NS As String = NomeFileConEst(NF)
        Dim Pp As Int16
        Dim Nc As String
        L = Len(NS)
        Pp = InStr(NS, ".")
        Nc = ""
        If Pp = 0 Then
            Nc = NS
        ElseIf Pp > 1 Then
            Nc = Left(NS, Pp - 1)
        End If
        Return Nc
    End Function
    Public Function RevStringa(ByVal Str As String) As String
        Dim L As Int16
        Dim i As Int16
        Dim Str_ As String
        L = Len(Str)
        Str_ = ""
        For i = 1 To L
            Str_ += Mid(Str, L + 1 - i, 1)
        Next
        Return Str_
    End Function
    Function Val_Null(ByVal V) As String
        ' Val reads non-numeric text as 0, so it also gives "".
        If Val(V) = 0 Then
            Return ""
        Else
            Return Format(V, "")
        End If
    End Function
    Public Function VirgPunt(ByVal S) As String
        Dim X As String
        Dim i As Int16
        Dim Est As String
        ' An empty or Nothing argument returns "0", so Val and Int read it as zero.
        If Len(S) = 0 Then Return 0
        Est = ""
        For i = 1 To Len(S)
            X = Mid(CStr(S), i, 1)
            If X = "," Then X = "."
            Est += X
        Next
        Return Est
    End Function

    ''' <summary>
    ''' Str always writes a point and a leading space for non-negative values.
    ''' </summary>
    Public Function VirgPuntN(ByVal V) As String
        Return VirgPunt(Str(V))
    End Function

    ''' <summary>
    ''' Removes the first nRighe rows; the grid must hold at least that many.
    ''' </summary>
    Public Sub EliminaRighe(ByRef DGV As DataGridView, ByVal nRighe As Int16)
        Dim i As Int16
        For i = 0 To nRighe - 1
            DGV.Rows.RemoveAt(0)
        Next
    End Sub

    ''' <summary>
    ''' Empties the text before each new report.
    ''' </summary>
    Public Sub ResetTesto(ByRef T As Testo)
        T.NumRighe = 0
        ' Leaves an empty array, so AggiungiRiga starts at index 0.
        ReDim T.Righe(-1)
    End Sub

    Public Sub AggiungiRiga(ByRef T As Testo, ByVal Riga As String)
        ' Each call grows the array by one and copies the existing lines.
        ReDim Preserve T.Righe(T.NumRighe)
        T.Righe(T.NumRighe) = Riga
        T.NumRighe = T.NumRighe + 1
    End Sub

    ''' <summary>
    ''' Writes the lines, in order, to the file NomeFile, replacing it.
    ''' </summary>
    Public Sub SalvaOutput(ByVal T As Testo, ByVal NomeFile As String)
        Dim i As Int32
        Dim nf As Integer
        nf = FreeFile()
        FileOpen(nf, NomeFile, OpenMode.Output)
        ' Only the first NumRighe entries are written.
        For i = 0 To T.NumRighe - 1
            PrintLine(nf, T.Righe(i))
        Next
        FileClose(nf)
    End Sub

    ''' <summary>
    ''' Fills the one numeric field of Formato (a run of # with an optional point and more #) with V,
    ''' rounded to the field's decimals and right-aligned in its width; a wider value is never cut.
    ''' The decimal separator is always a point.
    ''' </summary>
    Public Function NumFormat(ByVal Formato As String, ByVal V As Double) As String
        ' Example: with Formato "L=###.## m" and V = 3.14159, Inizio is 3, Fine is 8 and nDec is
        ' 2, which gives "L=  3.14 m".
        Dim Inizio, Fine, nDec As Int32
        Inizio = InStr(Formato, "#")
        Fine = Inizio
        While Mid(Formato, Fine + 1, 1) = "#"
            Fine = Fine + 1
        End While
        ' A point not followed by # stays literal text, and the field then has no decimals.
        If Mid(Formato, Fine + 1, 2) = ".#" Then
            Fine = Fine + 1
            While Mid(Formato, Fine + 1, 1) = "#"
                Fine = Fine + 1
                nDec = nDec + 1
            End While
        End If
        Return Left(Formato, Inizio - 1) & _
            V.ToString("F" & nDec, Globalization.CultureInfo.InvariantCulture).PadLeft(Fine - Inizio + 1) & _
            Mid(Formato, Fine + 1)
    End Function
End Module
