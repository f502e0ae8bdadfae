Module Module1
    'description des composants
    Public V As New ClsVariables(New Point(285, 195)) 'feuille de 285 x 195 mm
    Public Selection As New ClsSelection
    Public Fichier As New ClsFichier
    Public Structure StrucCar '*****struct des caractères**********************************
        Dim xo As Single
        Dim yo As Single 'point haut gauche
        Dim xa As Single
        Dim ya As Single 'point bas droit
    End Structure
    Public Structure StrucComposant   'struct composant
        Dim IdEmp As Long  'identifiant de l'emplacement avant tout traitement
        Dim Typ As TypeElement 'type d'élément
        Dim Couche As TypeCouche  'couche composant ou soudure
        Dim Taille As Single  'taille de l'élément
        Dim O As PointF
        Dim A As PointF
        Dim Sel As Boolean            'élément sélectionné ?
        Dim Texte As String 'texte pour les éléments texte
        Dim Angle As TypeAngle ' angle pour les éléments texte
    End Structure
    Public Structure StrucSelection  'struct de sélection
        Dim Ptr As Long 'pointeur sur la liste dans StrucComposant
        Dim IdEmp As Long  'identifiant de l'emplacement avant tout traitement
        Dim Typ As TypeElement 'type d'élément
        Dim Couche As TypeCouche  'couche composant ou soudure
        Dim Taille As Single  'taille de l'élément
        Dim O As PointF
        Dim A As PointF
        Dim Action As TypeAction     'action a effectuer sur l'élément à la prochaine transformation
        Dim Valid As Boolean 'élément valide ?
        Dim Texte As String 'texte pour les éléments texte
        Dim Angle As TypeAngle ' angle pour les éléments texte
    End Structure
    Public Enum TypeElement 'type d'élément
        Aucun = 0
        Piste = 1
        PastilleR = 4 'pastilles ronde
        PastilleC = 5 'pastilles carrée
        PastilleO = 6 'pastilles ovale
        PastilleRect = 7 'pastilles rectangulaire
        Trou = 8 'trou
        Rond = 9 'rond mécanique
        texte = 10
    End Enum
    Public Enum TypeCouche 'type de couche
        Comp = 0
        Soud = 1
        Serig = 2
        CompSoud = 3
    End Enum
    ''' <summary>
    ''' Starts as Comp, the enum's zero value, until assigned.
    ''' </summary>
    Public CoucheCourante As TypeCouche 'couche sélectionnée
    'tailles des pastilles
    Public Const EpaisseurRond As Single = 0.32
    Public Const TailleBus As Single = 0.5
    Public Const PubOfTexte As Single = 0.4
    ''' <summary>
    ''' Ends with a backslash, so a file name can be appended directly.
    ''' </summary>
    Public Const CheminComposants As String = "c:\program files\tciempreintes\"
    ''' <summary>
    ''' Visual Basic bounds are last indexes, so this table holds 22 sizes, indexes 0 to 21;
    ''' likewise TaillePiste has 13, Tailletrou 19 and TailleTexte 12.
    ''' </summary>
    Public TaillePastille(21) As Single
    Public CouleurPen As Color
    ''' <summary>
    ''' These current sizes are 0 until assigned.
    ''' </summary>
    Public TaillePisteCourante As Single
    Public TaillePastilleCourante As Single
    Public TailleTrouCourant As Single
    Public TaillePiste(12) As Single
    Public Tailletrou(18) As Single
    Public TailleTexte(11) As Single
    Public CouleurSelection As Color = Color.Cyan
    Public CouleurComposant As Color = Color.LimeGreen
    Public CouleurSoudure As Color = Color.Red
    Public CouleurTrou As Color = Color.BlueViolet
    Public CouleurSerig As Color = Color.Yellow
    'texte
    Public CouleurTexte As Color = Color.Yellow
    'grosseur des caractère
    Public la(2) As StrucCar
    ''' <summary>
    ''' Each glyph array holds its bound plus one rectangles, for example lb(9) has 10 and lMoins(0)
    ''' has 1.
    ''' </summary>
    Public lb(9) As StrucCar
    Public lc(6) As StrucCar
    Public ld(5) As StrucCar
    Public le(3) As StrucCar
    Public lf(2) As StrucCar
    Public lg(8) As StrucCar
    Public lh(2) As StrucCar
    Public li(2) As StrucCar
    Public lj(5) As StrucCar
    Public lk(2) As StrucCar
    Public ll(1) As StrucCar
    Public lm(3) As StrucCar
    Public ln(2) As StrucCar
    Public lo(11) As StrucCar
    Public lp(5) As StrucCar
    Public lq(12) As StrucCar
    Public lr(6) As StrucCar
    Public ls(10) As StrucCar
    Public lt(1) As StrucCar
    Public lu(6) As StrucCar
    Public lv(1) As StrucCar
    Public lw(3) As StrucCar
    Public lx(1) As StrucCar
    Public ly(2) As StrucCar
    Public lz(2) As StrucCar
    Public l0(7) As StrucCar
    Public l1(2) As StrucCar
    Public l2(6) As StrucCar
    Public l3(10) As StrucCar
    Public l4(3) As StrucCar
    Public l5(7) As StrucCar
    Public l6(9) As StrucCar
    Public l7(4) As StrucCar
    Public l8(14) As StrucCar
    Public l9(10) As StrucCar
    '
    Public lParG(4) As StrucCar
    Public lParD(4) As StrucCar
    Public lEgal(1) As StrucCar
    Public lPlus(1) As StrucCar
    Public lMoins(0) As StrucCar
    Public lMult(3) As StrucCar
    Public lDiv(0) As StrucCar
    Public lVirg(0) As StrucCar
    Public lPVirg(2) As StrucCar
    Public lPC(16) As StrucCar
    Public lPEX(1) As StrucCar
    Public l2P(1) As StrucCar
    Public lSup(1) As StrucCar
    Public lInf(1) As StrucCar
    Public lDcote(1) As StrucCar
    Public lApo(0) As StrucCar
    Public lµ(4) As StrucCar
    Public leti(10) As StrucCar
    Public ldiese(3) As StrucCar
    Public leuro(8) As StrucCar
    Public larobas(13) As StrucCar
    Public lpoint(0) As StrucCar
    Public lecirc(5) As StrucCar
    Public leaigu(4) As StrucCar
    Public legrave(4) As StrucCar
    Public lccedille(7) As StrucCar
    Public locirc(13) As StrucCar
    ''' <summary>
    ''' Created once when the module is first used and shared by all code. Its constructor fills
    ''' the glyph tables above, so it stands after them.
    ''' </summary>
    Public Dessin As New ClsDessin
    'liste des composants
    Public Liste(-1) As StrucComposant 'liste des composants
    'autres
    Public Enum TypeAction 'action à effectuer lors d'un déplacement de souris
        EtirerOrigine = 0
        EtirerFin = 1
        Deplacer = 2
        EtirerHD = 3
        EtirerBG = 4
    End Enum
    '
    Public Enum TypeAngle
        ''' <summary>
        ''' Each value equals its angle in degrees, so the numeric value can serve directly as a
        ''' rotation.
        ''' </summary>
        A0 = 0
        A90 = 90
        A180 = 180
        A270 = 270
    End Enum
    Public PressePapier(-1) As StrucSelection  'presse papier
    Public Supr(-1) As StrucSelection  'tableau qui recevra les éléments à supprimmer
    ''' <summary>
    ''' Declared without bounds, so unlike the arrays above it is Nothing until first assigned;
    ''' UBound or a loop over it throws before then.
    ''' </summary>
    Public tps() As StrucSelection  'tableau qui recevra les éléments provisoires

End Module
