Module Risoluzione

''' <summary>
''' Effect at distance Z of a force F and couple M on a beam unbounded both ways. S (±1) flips the
''' terms that change sign across the load. At Z = 0, Wz = F·λ/(2p) and Mz = F/(4λ). Z must not be
''' negative, or the exponential grows instead of decaying.
''' </summary>
Public Sub TraveInf(ByVal Lambda As Single, ByVal Btra As Single, ByVal Kwnkl As Single, ByVal Z As Single, ByVal S As Single, ByVal F As Single, ByVal M As Single, _
ByRef Wz As Double, ByRef Fz As Double, ByRef Mz As Double, ByRef Vz As Double)
'Calcolo dei risultati nel sottofondo (sollecitazione forza)
Dim AL As Double, BL As Double, CL As Double, DL As Double
Dim p As Double ' Rigidezza flessionale suolo
' Calcolo delle costanti termini A, B, C, D della soluzione corrente
CoeffABCD(Lambda, Z, AL, BL, CL, DL)

' A zero k or B makes every result below infinite or NaN.
p = Kwnkl * Btra
Wz = F * Lambda / (2 * p) * AL - S * M * Lambda ^ 2 / p * BL

Fz = S * F * Lambda ^ 2 / p * BL - M * Lambda ^ 3 / p * CL

Mz = -F / (4 * Lambda) * CL - S * M / 2 * DL

Vz = -S * F / 2 * DL + M * Lambda / 2 * AL


End Sub


''' <summary>
''' Same quantities for a load at a free beam end, with Z measured from that end. At Z = 0, Wz =
''' 2λ(F + S·M·λ)/p, Mz = −S·M and Vz = −S·F.
''' </summary>
Public Sub TraveSeminf(ByVal Lambda As Single, ByVal Btra As Single, ByVal Kwnkl As Single, ByVal Z As Single, ByVal S As Single, ByVal F As Single, ByVal M As Single, _
ByRef Wz As Double, ByRef Fz As Double, ByRef Mz As Double, ByRef Vz As Double)
'Calcolo dei risultati nel sottofondo (sollecitazione forza)
Dim AL As Double, BL As Double, CL As Double, DL As Double
Dim p As Double ' Rigidezza flessionale suolo
' Calcolo delle costanti termini A, B, C, D della soluzione corrente
CoeffABCD(Lambda, Z, AL, BL, CL, DL)

p = Kwnkl * Btra
Wz = 2 * F * Lambda / p * DL - S * 2 * M * Lambda ^ 2 / p * CL

Fz = S * 2 * F * Lambda ^ 2 / p * AL + 4 * M * Lambda ^ 3 / p * DL

Mz = -F / Lambda * BL - S * M * AL

Vz = S * F * CL + 2 * M * Lambda * BL


End Sub


''' <summary>
''' Decay terms at distance Z: BL = e^(−λZ)·sin λZ, DL = e^(−λZ)·cos λZ, AL = BL + DL, CL = BL − DL.
''' At Z = 0 they are AL = 1, BL = 0, CL = −1, DL = 1, and all tend to 0 as λZ grows.
''' </summary>
Public Sub CoeffABCD(ByVal Lambda As Single, ByVal Z As Single, ByRef AL As Double, ByRef BL As Double, ByRef CL As Double, ByRef DL As Double)

' Calcolo delle costanti termini A, B, C, D della soluzione corrente

BL = Math.Exp(-Lambda * Z) * Math.Sin(Lambda * Z)
DL = Math.Exp(-Lambda * Z) * Math.Cos(Lambda * Z)
AL = BL + DL
CL = BL - DL

End Sub


''' <summary>
''' X(0) is the left end, X(1..nPil) the columns and X(nPil+1) the right end. LC holds nPil+1
''' lengths, with the overhangs first and last. Example: nPil = 2, LC = {1, 4, 1} gives X = {0, 1,
''' 5, 6} and LT = 6.
''' </summary>
Public Sub Ascisse(ByVal nPil As Short, ByVal LC() As Single, ByRef X() As Single, ByRef LT As Single)
'CALCOLA LE ASCISSE DEI PILASTRI NEL RIFERIMENTO DELLA TRAVE
Dim b As Short
X(0) = 0
For b = 1 To nPil + 1
  X(b) = X(b - 1) + LC(b - 1)
Next b
LT = X(nPil + 1)

End Sub


''' <summary>
''' Superposes the uniform load, each column on an unbounded beam, and the four end corrections.
''' Points are numbered consecutively: 21 per overhang and 51 per span, so nPil = 2 fills K = 0..92.
''' Each Zp(K) must lie between X(I1) and X(I1+1).
''' </summary>
Public Sub CalcolaRisultati(ByVal nPil As Short, ByVal Btra As Single, ByVal Kwnkl As Single, ByVal Lambda As Single, ByVal LT As Single, ByVal LC() As Single, _
ByVal X() As Single, ByVal Zp() As Single, ByVal Q As Single, ByVal F() As Single, ByVal M() As Single, _
ByVal X1 As Single, ByVal X2 As Single, ByVal X3 As Single, ByVal X4 As Single, _
ByRef W() As Single, ByRef Fi() As Single, ByRef V() As Single, ByRef MF() As Single, ByRef ST() As Single)

Dim Z As Single ' Ascissa riferita alla trave di ogni punto qualsiasi
Dim Pos As Single ' Segno (1 oppure –1) dell’abbassamento iniziale dell’appoggio, determinato dalla disposizione delle bandelle
Dim K As Short ' Numero di intervalli h; k varia da 0 a NS
Dim NS As Short ' n.ro di sezioni in cui viene suddivisa ogni campata
Dim W2 As Single, Fi2 As Single, V2 As Single, MF2 As Single
Dim i As Short, j As Short, Numpt As Short, I1 As Short, PUNTI As Short, S As Single, CP As Single

'Calcola soluzioni e sollecitazioni del sottofondo della trave
K = -1
For I1 = 0 To nPil
  'Suddivisione della campata in n punti (differente per sbalzi o campate)
  If I1 = 0 Or I1 = nPil Then 'Valutazione sbalzo
    ' StampaRisultati repeats these counts and prints every tenth point, so NS must stay a
    ' multiple of 10 and match there.
    NS = nPunSba
  Else   '              Valutazione campate
    NS = nPunCam
  End If
  ' Calcolo delle sollecitazioni nel sottofondo con ascissa z
  For j = 0 To NS
    K = K + 1
    CP = Zp(K) - X(I1)
    'Azzeramento dei contatori di soluzione e sollecitazioni del sottofondo
    W(K) = Q / (Btra * Kwnkl)
    Fi(K) = 0
    V(K) = 0
    MF(K) = 0
    For i = 1 To nPil
      'Calcolo relativo alle soluzioni con segno positivo
      S = Math.Abs(Zp(K) - X(i))
      ' +1 when column i is at or left of this segment's start, so the point lies to its right.
      If i <= I1 Then Pos = 1 Else Pos = -1
      Call TraveInf(Lambda, Btra, Kwnkl, S, Pos, F(i), M(i), W2, Fi2, MF2, V2)
      W(K) = W(K) + W2
      Fi(K) = Fi(K) + Fi2
      V(K) = V(K) + V2
      MF(K) = MF(K) + MF2
    Next i
    ' Calcolo relativo alla soluzione che dipende da x3 e x4 forze e coppie
    Call TraveSeminf(Lambda, Btra, Kwnkl, Zp(K), 1, X1, X2, W2, Fi2, MF2, V2)
    W(K) = W(K) + W2
    Fi(K) = Fi(K) + Fi2
    V(K) = V(K) + V2
    MF(K) = MF(K) + MF2
    Call TraveSeminf(Lambda, Btra, Kwnkl, LT - Zp(K), -1, X3, X4, W2, Fi2, MF2, V2)
    W(K) = W(K) + W2: Fi(K) = Fi(K) + Fi2: V(K) = V(K) + V2: MF(K) = MF(K) + MF2
    ' Soil pressure is settlement times k. The report labels take W in metres and ST in kN/m².
    ST(K) = W(K) * Kwnkl
  Next j
Next I1

End Sub


''' <summary>
''' Finds the end force/couple pairs (X1, X2 left; X3, X4 right) that cancel the shear and moment
''' the columns produce at the beam ends. The uniform load needs no correction, since it causes
''' neither.
''' </summary>
Public Sub ForzeCorrettive(ByVal nPil As Short, ByVal LT As Single, ByVal Lambda As Single, ByVal Btra As Single, ByVal Kwnkl As Single, ByVal X() As Single, ByVal F() As Single, ByVal M() As Single, _
   ByRef X1 As Single, ByRef X2 As Single, ByRef X3 As Single, ByRef X4 As Single)
' calcolo forze e coppie correttive negli appoggi virtuali
Dim AL As Double, BL As Double, CL As Double, DL As Double
Dim ALT As Double, BLT As Double, CLT As Double, DLT As Double
Dim W21 As Single, Fi21 As Single, W22 As Single, Fi22 As Single
Dim W4 As Single, Fi4 As Single, W3 As Single, Fi3 As Single
Dim A11 As Double, A12 As Double, A21 As Double, A22 As Double, B1 As Double, B2 As Double, Det As Double
Dim i As Short
Dim W2 As Single, Fi2 As Single, V2 As Single, MF2 As Single

' Azzeramento dei contatori spostamenti W e rotazioni Fi
W21 = 0
Fi21 = 0
W22 = 0
Fi22 = 0
For i = 1 To nPil
  'Calcolo relativo alle soluzioni con segno positivo
  TraveInf(Lambda, Btra, Kwnkl, X(i), -1, F(i), M(i), W2, Fi2, MF2, V2)
  ' These sums hold shear V2 and moment MF2. The left end is at distance X(i) with sign −1; the
  ' right end is at LT − X(i) with sign +1.
  W21 = W21 + V2
  Fi21 = Fi21 + MF2
  TraveInf(Lambda, Btra, Kwnkl, LT - X(i), 1, F(i), M(i), W2, Fi2, MF2, V2)
  W22 = W22 + V2
  Fi22 = Fi22 + MF2
Next i

' Negated because the corrections must produce the opposite end actions.
W21 = -W21
Fi21 = -Fi21
W22 = -W22
Fi22 = -Fi22
' Calcolo delle costanti A, B, C, D nella ascissa finale LT
CoeffABCD(Lambda, LT, AL, BL, CL, DL)

' Coeff. della matrice dei coeff. delle X
A11 = 1 - 2 * Math.Pow(BL, 2) - Math.Pow(CL, 2)
A12 = 4 * Math.Pow(BL, 2) * Lambda
B1 = W22 + CL * W21 + 2 * Lambda * BL * Fi21
A21 = 2 * Math.Pow(BL, 2) / Lambda
A22 = 1 - Math.Pow(AL, 2) - 2 * Math.Pow(BL, 2)
B2 = Fi22 - BL / Lambda * W21 - AL * Fi21

' Soluzione del sistema a due eq in X3 e X4
Det = A11 * A22 - A21 * A12
X3 = (B1 * A22 - B2 * A12) / Det
X4 = (A11 * B2 - A21 * B1) / Det

'Soluzione delle X1 e X2 noti X3 e X4
X1 = -CL * X3 + 2 * Lambda * BL * X4 - W21
X2 = -BL / Lambda * X3 + AL * X4 - Fi21


End Sub


Public Sub ValEstremi(ByVal IZ As Object, ByVal A(,) As Object, ByRef Amin As Object, ByRef Amax As Object)
' CALCOLA I VALORI ESTREMI (MINIMO E MASSIMO) DA UNA MATRICE
Dim i As Short, j As Short
' Both extremes start at 0, so Amin ≤ 0 ≤ Amax whatever A holds. A needs rows 0..IZ and columns
' 0..50.
Amin = 0
Amax = 0
For i = 0 To CShort(IZ)
   For j = 0 To 50
      If A(i, j) < Amin Then Amin = A(i, j)
      If A(i, j) > Amax Then Amax = A(i, j)
   Next j
Next i
End Sub


''' <summary>
''' Load cases run 1..nCC, so CondCar(0) is never read. Corrections must be solved before results.
''' Results go into that case's arrays and are then appended to TxtOut.
''' </summary>
Public Sub Winkler(ByVal Trave As TraveFondazione, ByVal nCC As Short, ByRef CondCar() As CondizioneCarico)
'RISOLUZIONE TRAVE SU SUOLO ELASTICO DI WINKLER
Dim Fa(15) As Short, DY(15) As Single, Wa(15) As Single, G(15) As Single, W(15, 50) As Single, Fi(15, 50) As Single, F(15) As Single, M(15) As Single, T(15, 50) As Single, X(15, 50) As Single, MF(15, 50) As Single, Zp(15, 50) As Single, Ltra(15) As Single
 ' Fa Flag appoggi trave. 0 appoggio 1 libero 2 al suolo 3 incastro
  Dim I2 As Short
  Dim X1 As Single, X2 As Single, X3 As Single, X4 As Single
  Dim Xc(16) As Single
  Dim S1 As Single, S2 As Single
  For I2 = 1 To nCC
    ' Determinazione delle forze e coppie correttive negli appoggi virtuali
    Call ForzeCorrettive(Trave.nPil, Trave.LungT, Trave.Lambda, Trave.Btra, Trave.kWnkl_, Trave.X, CondCar(I2).Fpil, CondCar(I2).Mpil, X1, X2, X3, X4)
    ' Calcola soluzioni e sollecitazioni della trave e del suolo
    Call CalcolaRisultati(Trave.nPil, Trave.Btra, Trave.kWnkl_, Trave.Lambda, Trave.LungT, Trave.Ltra, Trave.X, Trave.Z, CondCar(I2).Q, CondCar(I2).Fpil, CondCar(I2).Mpil, _
       X1, X2, X3, X4, CondCar(I2).W, CondCar(I2).Fi, CondCar(I2).V, CondCar(I2).M, CondCar(I2).St)
    ' Stampa dati di carico
    Call StampaDatiCar(Trave.nPil, Trave.NumP, CondCar(I2).Q, CondCar(I2).Fpil, CondCar(I2).Mpil)
    ' Stampa Risultati
    Call StampaRisultati(Trave.nPil, Trave.NumP, Trave.Ltra, Trave.X, Trave.Z, _
       CondCar(I2).W, CondCar(I2).Fi, CondCar(I2).M, CondCar(I2).V, CondCar(I2).St)
  Next I2
End Sub


Public Sub StampaDatiCar(ByVal IZ As Short, ByVal NP() As Short, ByVal Q As Single, ByVal F() As Single, ByVal M() As Single)
'STAMPA I DATI DI CARICO
Dim i As Short
Dim Riga As String
AggiungiRiga(TxtOut, "")
AggiungiRiga(TxtOut, "")
Riga = "     DATI DI CARICO:"
AggiungiRiga(TxtOut, Riga)
AggiungiRiga(TxtOut, "")
Riga = NumFormat("       Carico uniforme         ####.# kN/m", Q)
AggiungiRiga(TxtOut, Riga)
AggiungiRiga(TxtOut, "")
Riga = "        Pilastro                  Forza            Coppia"
AggiungiRiga(TxtOut, Riga)
For i = 1 To IZ
  Riga = NumFormat("          ##                    ", NP(i))
  Riga = Riga & NumFormat("####.# kN", F(i))
  Riga = Riga & NumFormat("       ######.# kNm", M(i))
  AggiungiRiga(TxtOut, Riga)
Next i
End Sub


Public Sub StampaDatiGeo(ByVal Btra As Single, ByVal Itra As Single, ByVal Etra As Single, ByVal nPil As Short, ByVal NumP() As Short, ByVal Ltra() As Single, _
   ByVal Kwnkl As Single, ByVal Lambda As Single, ByVal LungK As Single)
'STAMPA I DATI GEOMETRICI ED ELASTICI
Dim i As Short
Dim Riga As String
Riga = "   RISOLUZIONE DI UNO SCHEMA DI TRAVE ELASTICA SU SUOLO ELASTICO (WINKLER)"
AggiungiRiga(TxtOut, Riga)
AggiungiRiga(TxtOut, "")
AggiungiRiga(TxtOut, "")
Riga = "   TIPI DI CARICO AMMESSI: carico uniforme, uguale su tutte le campate (positivo se verso il basso)"
AggiungiRiga(TxtOut, Riga)
Riga = "                           forze verticali concentrate (positive se verso il basso)"
AggiungiRiga(TxtOut, Riga)
Riga = "                           coppie concentrate (positive se antiorarie)"
AggiungiRiga(TxtOut, Riga)
AggiungiRiga(TxtOut, "")
Riga = "   CONVENZIONE DEI SEGNI PER I RISULTATI:"
AggiungiRiga(TxtOut, Riga)
AggiungiRiga(TxtOut, "")
Riga = "      momento flettente: positivo se tende le fibre inferiori"
AggiungiRiga(TxtOut, Riga)
Riga = "      taglio:            positivo se diretto verso il basso, come azione"
AggiungiRiga(TxtOut, Riga)
Riga = "                            sulla faccia di normale uscente verso destra"
AggiungiRiga(TxtOut, Riga)
Riga = "      abbassamento:      positivo se verso il basso"
AggiungiRiga(TxtOut, Riga)
Riga = "      rotazione:         positiva se antioraria"
AggiungiRiga(TxtOut, Riga)
AggiungiRiga(TxtOut, "")
AggiungiRiga(TxtOut, "")
Riga = "   DATI GEOMETRICI, ELASTICI E CARATTERISTICHE DEL TERRENO:"
AggiungiRiga(TxtOut, Riga)
AggiungiRiga(TxtOut, "")
Riga = NumFormat("     Larghezza sottofondazione   #.## m", Btra)
AggiungiRiga(TxtOut, Riga)
Riga = NumFormat("     Inerzia trave               #.###### m4", Itra)
AggiungiRiga(TxtOut, Riga)
Riga = NumFormat("     Modulo elastico             ###### N/mm2", Etra)
AggiungiRiga(TxtOut, Riga)
Riga = NumFormat("     Costante del terreno      ####.# N/cm3", Kwnkl)
AggiungiRiga(TxtOut, Riga)
Riga = NumFormat("     Lambda                    ###.## 1/m", Lambda)
AggiungiRiga(TxtOut, Riga)
Riga = NumFormat("     Lunghezza caratteristica  ###.## m", LungK)
AggiungiRiga(TxtOut, Riga)
AggiungiRiga(TxtOut, "")
Riga = NumFormat("     Numero di pilastri         ##", nPil)
AggiungiRiga(TxtOut, Riga)
Riga = "                                    Luce"
AggiungiRiga(TxtOut, Riga)
Riga = NumFormat("     Sbalzo sinistro           ###.## m", Ltra(0))
AggiungiRiga(TxtOut, Riga)
' Ltra(i) is the span between columns i and i+1, and Ltra(0) and Ltra(nPil) are the overhangs.
' With nPil = 3 this prints spans 1–2 and 2–3.
For i = 1 To nPil - 1
  Riga = NumFormat("     Campata ##", NumP(i)) & NumFormat("-##", NumP(i + 1))
  Riga = Riga & NumFormat("             ###.## m", Ltra(i))
  AggiungiRiga(TxtOut, Riga)
Next i
Riga = NumFormat("     Sbalzo destro             ###.## m", Ltra(nPil))
AggiungiRiga(TxtOut, Riga)
End Sub


Public Sub StampaRisultati(ByVal IZ As Short, ByVal NP() As Short, ByVal Ltra() As Single, ByVal X() As Single, ByVal Z() As Single, _
   ByVal W() As Single, ByVal FI() As Single, ByVal MF() As Single, ByVal T() As Single, ByVal ST() As Single)
'STAMPA SOLLECITAZIONI E DEFORMAZIONI
Dim I1 As Short, j As Short, NS As Short, K As Short
Dim Riga As String
AggiungiRiga(TxtOut, "")
Riga = "  SOLLECITAZIONI E DEFORMAZIONI DI TRAVE E TERRENO"
AggiungiRiga(TxtOut, Riga)
AggiungiRiga(TxtOut, "")
Riga = "                    Momento   Taglio  Sigma ter. Abbassamento Rotazione"
AggiungiRiga(TxtOut, Riga)
Riga = "                     (kNm)     (kN)     (N/mm2)       (cm)       (rad)"
AggiungiRiga(TxtOut, Riga)
K = -1
For I1 = 0 To IZ
  If I1 = 0 Or I1 = IZ Then
    NS = nPunSba
  Else
    NS = nPunCam
  End If
  ' A zero-length segment prints nothing but still skips its NS+1 points, so K stays aligned.
  If Ltra(I1) > 0 Then
    AggiungiRiga(TxtOut, "")
    If I1 = 0 Then
      Riga = "    Sbalzo sinistro"
    ElseIf I1 = IZ Then
      Riga = "    Sbalzo destro"
    Else
      Riga = NumFormat("    Campata ##", NP(I1)) & NumFormat("-##", NP(I1 + 1))
    End If
    AggiungiRiga(TxtOut, Riga)
    ' Prints j = 0, 10, …, NS: three rows per overhang and six per span. K ends on the segment's
    ' last point.
    For j = 0 To NS Step 10
      If j = 0 Then
        K = K + 1
      Else
        K = K + 10
      End If
      Riga = NumFormat("      x=#.## m     ", Z(K) - X(I1))
      Riga = Riga & NumFormat("#####.#", MF(K))
      Riga = Riga & NumFormat(" ######.#", T(K))
      Riga = Riga & NumFormat("    ###.###", ST(K) / 1000)
      Riga = Riga & NumFormat("   #####.###", W(K) * 100)
      Riga = Riga & NumFormat("   ###.######", FI(K))
      AggiungiRiga(TxtOut, Riga)
    Next j
  Else
    K = K + NS + 1
  End If
Next I1
AggiungiRiga(TxtOut, "")
AggiungiRiga(TxtOut, "")
AggiungiRiga(TxtOut, "")
End Sub

End Module
