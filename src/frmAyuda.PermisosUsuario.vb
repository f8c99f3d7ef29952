Imports EmbeddedResources
Imports Microsoft.VisualBasic.CompilerServices

Partial Public Class frmAyuda
    Inherits Form

#Region "Permisos Usuario"

    ''' <summary>
    ''' Rebuilds trvPermisos for the current _permissionKeys text. Each top-level section is a root
    ''' from CrearPermiso, gets its children and is then added to the tree. Some sections are
    ''' attached for every value, others only when a test passes. The tests are String.Contains, an
    ''' ordinal, case-sensitive substring check, and Operators.CompareString, which compares the
    ''' whole value. VB's Or does not short-circuit, so every ReadString in a condition runs even
    ''' when an earlier term is already True.
    ''' </summary>
    Private Sub CargarPermisosUsuario()

        ' Both start from the 16929 and 16956 texts and switch together to 16896 and 16981 when
        ' _permissionKeys contains the 16844 text. lPermiso is the second Permisos field of every
        ' top-level root below. lPermisoFunciones is used only by the children of the section
        ' rooted on the 20236 text.
        Dim lPermiso As String = EmbeddedStringReader.ReadString(16929)
        Dim lPermisoFunciones As String = EmbeddedStringReader.ReadString(16956)

        ' Contains matches anywhere in the value, so a longer value holding the 16844 text also
        ' triggers the switch. Later tests compare the whole value with the same text through
        ' CompareString. For a value "AXB", Contains("X") is True, yet a whole-value comparison of
        ' "AXB" with "X" does not give zero.
        If _permissionKeys.Contains(EmbeddedStringReader.ReadString(16844)) Then
            lPermiso = EmbeddedStringReader.ReadString(16896)
            lPermisoFunciones = EmbeddedStringReader.ReadString(16981)
        End If

        ' Clearing first lets the method run again after the role changes. Without it, every call
        ' would append a second full copy of the tree after the first.
        trvPermisos.Nodes.Clear()

        ' Unlike every later section, this root's children come from CreateLinkNode with three
        ' texts each, not from CrearPermiso with a Permisos. The root's Permisos uses the 17012
        ' text, lPermiso and the 17031 text. The first six links are added for every value.
        Dim nodo As TreeNode = CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(17012), lPermiso, EmbeddedStringReader.ReadString(17031)), EmbeddedStringReader.ReadString(17062))
        nodo.Nodes.Add(CreateLinkNode(EmbeddedStringReader.ReadString(17107), EmbeddedStringReader.ReadString(17128), EmbeddedStringReader.ReadString(17157)))
        nodo.Nodes.Add(CreateLinkNode(EmbeddedStringReader.ReadString(17174), EmbeddedStringReader.ReadString(17197), EmbeddedStringReader.ReadString(17228)))
        nodo.Nodes.Add(CreateLinkNode(EmbeddedStringReader.ReadString(17247), EmbeddedStringReader.ReadString(17270), EmbeddedStringReader.ReadString(17301)))
        nodo.Nodes.Add(CreateLinkNode(EmbeddedStringReader.ReadString(17320), EmbeddedStringReader.ReadString(17345), EmbeddedStringReader.ReadString(17386)))
        nodo.Nodes.Add(CreateLinkNode(EmbeddedStringReader.ReadString(17407), EmbeddedStringReader.ReadString(17434), EmbeddedStringReader.ReadString(17469)))
        nodo.Nodes.Add(CreateLinkNode(EmbeddedStringReader.ReadString(17492), EmbeddedStringReader.ReadString(17515), EmbeddedStringReader.ReadString(17546)))

        ' Operators.CompareString returns a negative, zero or positive Integer. Its third argument
        ' selects text (case-insensitive) comparison when True. Both that flag and the value the
        ' result is checked against come from stored integers, not literals.
        If _permissionKeys.Contains(EmbeddedStringReader.ReadString(17565)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17586)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17603)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17620)) Or Operators.CompareString(_permissionKeys, EmbeddedStringReader.ReadString(17627), EmbeddedDataReader.ReadInt32(6684) <> 0) = EmbeddedDataReader.ReadInt32(6688) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17650)) Then
            ' Added when any of six tests holds: the value contains the 17565, 17586, 17603, 17620
            ' or 17650 text, or the comparison with the 17627 text equals its stored result.
            nodo.Nodes.Add(CreateLinkNode(EmbeddedStringReader.ReadString(17667), EmbeddedStringReader.ReadString(17690), EmbeddedStringReader.ReadString(17721)))
        End If

        ' The Contains terms shrink to three of the six above, with the comparison using its own
        ' stored integers. A value containing only the 17586 text gets this link and the one above
        ' but not the next. A value containing only 17565 gets just the one above.
        If _permissionKeys.Contains(EmbeddedStringReader.ReadString(17586)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17603)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17620)) Or Operators.CompareString(_permissionKeys, EmbeddedStringReader.ReadString(17627), EmbeddedDataReader.ReadInt32(6692) <> 0) = EmbeddedDataReader.ReadInt32(6696) Then
            nodo.Nodes.Add(CreateLinkNode(EmbeddedStringReader.ReadString(17740), EmbeddedStringReader.ReadString(17771), EmbeddedStringReader.ReadString(17812)))
        End If

        ' The narrowest gate: only the 17620 text or the 17627 comparison. A value containing
        ' 17620 passes all three gates in a row and gets all three links.
        If _permissionKeys.Contains(EmbeddedStringReader.ReadString(17620)) Or Operators.CompareString(_permissionKeys, EmbeddedStringReader.ReadString(17627), EmbeddedDataReader.ReadInt32(6700) <> 0) = EmbeddedDataReader.ReadInt32(6704) Then
            nodo.Nodes.Add(CreateLinkNode(EmbeddedStringReader.ReadString(17839), EmbeddedStringReader.ReadString(17858), EmbeddedStringReader.ReadString(17887)))
        End If

        ' Five links are added when the value contains any of the 17902, 17923 or 17942 texts.
        If _permissionKeys.Contains(EmbeddedStringReader.ReadString(17902)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17923)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17942)) Then
            nodo.Nodes.Add(CreateLinkNode(EmbeddedStringReader.ReadString(17957), EmbeddedStringReader.ReadString(17974), EmbeddedStringReader.ReadString(17999)))
            nodo.Nodes.Add(CreateLinkNode(EmbeddedStringReader.ReadString(18012), EmbeddedStringReader.ReadString(18033), EmbeddedStringReader.ReadString(1771)))
            nodo.Nodes.Add(CreateLinkNode(EmbeddedStringReader.ReadString(18062), EmbeddedStringReader.ReadString(18079), EmbeddedStringReader.ReadString(18104)))
            nodo.Nodes.Add(CreateLinkNode(EmbeddedStringReader.ReadString(18117), EmbeddedStringReader.ReadString(18138), EmbeddedStringReader.ReadString(18167)))
            nodo.Nodes.Add(CreateLinkNode(EmbeddedStringReader.ReadString(18184), EmbeddedStringReader.ReadString(18203), EmbeddedStringReader.ReadString(18230)))
        End If

        ' This is a separate If, not part of the block above, so it runs whether or not that block
        ' did. Its three links repeat the arguments of the first, third and fifth links above. A
        ' value containing both the 18245 text and one of the three texts above gets those three
        ' links twice; one containing only 18245 gets them once.
        If _permissionKeys.Contains(EmbeddedStringReader.ReadString(18245)) Then
            nodo.Nodes.Add(CreateLinkNode(EmbeddedStringReader.ReadString(17957), EmbeddedStringReader.ReadString(17974), EmbeddedStringReader.ReadString(17999)))
            nodo.Nodes.Add(CreateLinkNode(EmbeddedStringReader.ReadString(18062), EmbeddedStringReader.ReadString(18079), EmbeddedStringReader.ReadString(18104)))
            nodo.Nodes.Add(CreateLinkNode(EmbeddedStringReader.ReadString(18184), EmbeddedStringReader.ReadString(18203), EmbeddedStringReader.ReadString(18230)))
        End If

        ' The link root is always attached, even when none of the conditional links apply, so this
        ' section appears for every role.
        trvPermisos.Nodes.Add(nodo)

        ' This section's root is built for every role but is attached only inside one of the three
        ' branches below. For a role that matches none of them, the node is dropped and the
        ' section does not appear at all.
        nodo = CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(17012), lPermiso, EmbeddedStringReader.ReadString(18264)), EmbeddedStringReader.ReadString(276))

        ' In an ElseIf chain only the first matching branch runs. A value that passes tests in
        ' more than one branch gets only the children of the earliest one, so reordering the
        ' branches changes which list such a role sees.
        If _permissionKeys.Contains(EmbeddedStringReader.ReadString(17565)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17586)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17620)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17603)) Then
            ' First branch: fourteen children, each with 18277 as the first field, while the
            ' second field alternates between the 18286 and 18523 texts. A value matching here
            ' never reaches the tests of the later branches.
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(18277), EmbeddedStringReader.ReadString(18286), EmbeddedStringReader.ReadString(18303)), EmbeddedStringReader.ReadString(18330)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(18277), EmbeddedStringReader.ReadString(18286), EmbeddedStringReader.ReadString(18375)), EmbeddedStringReader.ReadString(18398)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(18277), EmbeddedStringReader.ReadString(18286), EmbeddedStringReader.ReadString(18455)), EmbeddedStringReader.ReadString(18476)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(18277), EmbeddedStringReader.ReadString(18523), EmbeddedStringReader.ReadString(18554)), EmbeddedStringReader.ReadString(18583)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(18277), EmbeddedStringReader.ReadString(18523), EmbeddedStringReader.ReadString(18608)), EmbeddedStringReader.ReadString(18641)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(18277), EmbeddedStringReader.ReadString(18523), EmbeddedStringReader.ReadString(18704)), EmbeddedStringReader.ReadString(18731)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(18277), EmbeddedStringReader.ReadString(18523), EmbeddedStringReader.ReadString(18814)), EmbeddedStringReader.ReadString(18833)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(18277), EmbeddedStringReader.ReadString(18523), EmbeddedStringReader.ReadString(18846)), EmbeddedStringReader.ReadString(18877)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(18277), EmbeddedStringReader.ReadString(18523), EmbeddedStringReader.ReadString(18926)), EmbeddedStringReader.ReadString(18945)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(18277), EmbeddedStringReader.ReadString(18523), EmbeddedStringReader.ReadString(18992)), EmbeddedStringReader.ReadString(19025)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(18277), EmbeddedStringReader.ReadString(18286), EmbeddedStringReader.ReadString(19052)), EmbeddedStringReader.ReadString(19083)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(18277), EmbeddedStringReader.ReadString(18286), EmbeddedStringReader.ReadString(19116)), EmbeddedStringReader.ReadString(19137)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(18277), EmbeddedStringReader.ReadString(18286), EmbeddedStringReader.ReadString(19150)), EmbeddedStringReader.ReadString(19197)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(18277), EmbeddedStringReader.ReadString(18286), EmbeddedStringReader.ReadString(19242)), EmbeddedStringReader.ReadString(19283)))
            ' Each branch attaches the root only after adding its own children, so the section
            ' always shows its complete list for that branch.
            trvPermisos.Nodes.Add(nodo)
        ElseIf _permissionKeys.Contains(EmbeddedStringReader.ReadString(19322)) Or Operators.CompareString(_permissionKeys, EmbeddedStringReader.ReadString(16844), EmbeddedDataReader.ReadInt32(6708) <> 0) = EmbeddedDataReader.ReadInt32(6712) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(19347)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(19368)) Then
            ' Reached only when the first branch failed. One of its terms compares the whole value
            ' with the 16844 text, the same text whose Contains test switched lPermiso. Its
            ' fifteen children use 19387 as the first field and have the first branch's third
            ' fields minus the 19116 text, plus the 19404 and 19474 texts placed right after
            ' 19052.
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(19387), EmbeddedStringReader.ReadString(18286), EmbeddedStringReader.ReadString(18303)), EmbeddedStringReader.ReadString(18330)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(19387), EmbeddedStringReader.ReadString(18286), EmbeddedStringReader.ReadString(18375)), EmbeddedStringReader.ReadString(18398)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(19387), EmbeddedStringReader.ReadString(18286), EmbeddedStringReader.ReadString(18455)), EmbeddedStringReader.ReadString(18476)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(19387), EmbeddedStringReader.ReadString(18286), EmbeddedStringReader.ReadString(19052)), EmbeddedStringReader.ReadString(19083)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(19387), EmbeddedStringReader.ReadString(18286), EmbeddedStringReader.ReadString(19404)), EmbeddedStringReader.ReadString(19441)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(19387), EmbeddedStringReader.ReadString(18286), EmbeddedStringReader.ReadString(19474)), EmbeddedStringReader.ReadString(19509)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(19387), EmbeddedStringReader.ReadString(18523), EmbeddedStringReader.ReadString(18554)), EmbeddedStringReader.ReadString(18583)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(19387), EmbeddedStringReader.ReadString(18523), EmbeddedStringReader.ReadString(18608)), EmbeddedStringReader.ReadString(18641)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(19387), EmbeddedStringReader.ReadString(18523), EmbeddedStringReader.ReadString(18704)), EmbeddedStringReader.ReadString(18731)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(19387), EmbeddedStringReader.ReadString(18523), EmbeddedStringReader.ReadString(18814)), EmbeddedStringReader.ReadString(18833)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(19387), EmbeddedStringReader.ReadString(18523), EmbeddedStringReader.ReadString(18846)), EmbeddedStringReader.ReadString(18877)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(19387), EmbeddedStringReader.ReadString(18523), EmbeddedStringReader.ReadString(18926)), EmbeddedStringReader.ReadString(18945)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(19387), EmbeddedStringReader.ReadString(18523), EmbeddedStringReader.ReadString(18992)), EmbeddedStringReader.ReadString(19025)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(19387), EmbeddedStringReader.ReadString(18286), EmbeddedStringReader.ReadString(19150)), EmbeddedStringReader.ReadString(19197)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(19387), EmbeddedStringReader.ReadString(18286), EmbeddedStringReader.ReadString(19242)), EmbeddedStringReader.ReadString(19283)))
            trvPermisos.Nodes.Add(nodo)
        ElseIf _permissionKeys.Contains(EmbeddedStringReader.ReadString(17902)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17923)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(18245)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17942)) Then
            ' Reached only when both branches above failed. Its four texts are the union of the
            ' two link blocks in the first section. Its thirteen children use 19538 as the first
            ' field and repeat the first branch's list and order without the 19116 entry.
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(19538), EmbeddedStringReader.ReadString(18286), EmbeddedStringReader.ReadString(18303)), EmbeddedStringReader.ReadString(18330)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(19538), EmbeddedStringReader.ReadString(18286), EmbeddedStringReader.ReadString(18375)), EmbeddedStringReader.ReadString(18398)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(19538), EmbeddedStringReader.ReadString(18286), EmbeddedStringReader.ReadString(18455)), EmbeddedStringReader.ReadString(18476)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(19538), EmbeddedStringReader.ReadString(18523), EmbeddedStringReader.ReadString(18554)), EmbeddedStringReader.ReadString(18583)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(19538), EmbeddedStringReader.ReadString(18523), EmbeddedStringReader.ReadString(18608)), EmbeddedStringReader.ReadString(18641)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(19538), EmbeddedStringReader.ReadString(18523), EmbeddedStringReader.ReadString(18704)), EmbeddedStringReader.ReadString(18731)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(19538), EmbeddedStringReader.ReadString(18523), EmbeddedStringReader.ReadString(18814)), EmbeddedStringReader.ReadString(18833)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(19538), EmbeddedStringReader.ReadString(18523), EmbeddedStringReader.ReadString(18846)), EmbeddedStringReader.ReadString(18877)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(19538), EmbeddedStringReader.ReadString(18523), EmbeddedStringReader.ReadString(18926)), EmbeddedStringReader.ReadString(18945)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(19538), EmbeddedStringReader.ReadString(18523), EmbeddedStringReader.ReadString(18992)), EmbeddedStringReader.ReadString(19025)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(19538), EmbeddedStringReader.ReadString(18286), EmbeddedStringReader.ReadString(19052)), EmbeddedStringReader.ReadString(19083)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(19538), EmbeddedStringReader.ReadString(18286), EmbeddedStringReader.ReadString(19150)), EmbeddedStringReader.ReadString(19197)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(19538), EmbeddedStringReader.ReadString(18286), EmbeddedStringReader.ReadString(19242)), EmbeddedStringReader.ReadString(19283)))
            trvPermisos.Nodes.Add(nodo)
        End If

        ' nodo now holds a new root, so a root from the chain above that no branch attached is no
        ' longer referenced and never shown. This section is attached for every value. Its
        ' children use the 19137 text and lPermiso, so they follow the 16844 switch as well; two
        ' of the four are added unconditionally.
        nodo = CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(17012), lPermiso, EmbeddedStringReader.ReadString(19561)), EmbeddedStringReader.ReadString(19578))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(19137), lPermiso, EmbeddedStringReader.ReadString(19609)), EmbeddedStringReader.ReadString(19630)))
        If _permissionKeys.Contains(EmbeddedStringReader.ReadString(17565)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17586)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17603)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17620)) Or Operators.CompareString(_permissionKeys, EmbeddedStringReader.ReadString(17627), EmbeddedDataReader.ReadInt32(6716) <> 0) = EmbeddedDataReader.ReadInt32(6720) Then
            ' Uses the same five tests as the first conditional link in the first section, without
            ' the 17650 Contains term.
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(19137), lPermiso, EmbeddedStringReader.ReadString(19659)), EmbeddedStringReader.ReadString(19676)))
        End If
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(19137), lPermiso, EmbeddedStringReader.ReadString(19707)), EmbeddedStringReader.ReadString(19740)))
        ' Same five texts as the previous gate in a different order and with its own stored
        ' integers. Because Or evaluates every term, the order does not matter, and the Contains
        ' matches that add the child above also add this one.
        If _permissionKeys.Contains(EmbeddedStringReader.ReadString(17565)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17586)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17620)) Or Operators.CompareString(_permissionKeys, EmbeddedStringReader.ReadString(17627), EmbeddedDataReader.ReadInt32(6724) <> 0) = EmbeddedDataReader.ReadInt32(6728) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17603)) Then
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(19137), lPermiso, EmbeddedStringReader.ReadString(19787)), EmbeddedStringReader.ReadString(19800)))
        End If
        ' Added with two, three or four children, depending on the two gates above.
        trvPermisos.Nodes.Add(nodo)

        If _permissionKeys.Contains(EmbeddedStringReader.ReadString(17565)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17586)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17603)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17620)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17650)) Or Operators.CompareString(_permissionKeys, EmbeddedStringReader.ReadString(17627), EmbeddedDataReader.ReadInt32(6732) <> 0) = EmbeddedDataReader.ReadInt32(6736) Or Operators.CompareString(_permissionKeys, EmbeddedStringReader.ReadString(19869), EmbeddedDataReader.ReadInt32(6740) <> 0) = EmbeddedDataReader.ReadInt32(6744) Then
            ' The whole section is conditional. Here the root is created inside the If, while the
            ' second section's root was created first and could be dropped. Besides the usual five
            ' Contains texts and the 17627 comparison, a whole-value comparison with the 19869
            ' text also opens it. Its four children share the 19911 and 19922 texts.
            nodo = CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(17012), lPermiso, EmbeddedStringReader.ReadString(19896)), EmbeddedStringReader.ReadString(303))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(19911), EmbeddedStringReader.ReadString(19922), EmbeddedStringReader.ReadString(19947)), EmbeddedStringReader.ReadString(19980)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(19911), EmbeddedStringReader.ReadString(19922), EmbeddedStringReader.ReadString(18704)), EmbeddedStringReader.ReadString(20009)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(19911), EmbeddedStringReader.ReadString(19922), EmbeddedStringReader.ReadString(20046)), EmbeddedStringReader.ReadString(20081)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(19911), EmbeddedStringReader.ReadString(19922), EmbeddedStringReader.ReadString(20128)), EmbeddedStringReader.ReadString(20151)))
            trvPermisos.Nodes.Add(nodo)
        End If

        If _permissionKeys.Contains(EmbeddedStringReader.ReadString(17565)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17586)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17603)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17620)) Or Operators.CompareString(_permissionKeys, EmbeddedStringReader.ReadString(17627), EmbeddedDataReader.ReadInt32(6748) <> 0) = EmbeddedDataReader.ReadInt32(6752) Or Operators.CompareString(_permissionKeys, EmbeddedStringReader.ReadString(19869), EmbeddedDataReader.ReadInt32(6756) <> 0) = EmbeddedDataReader.ReadInt32(6760) Then
            ' A single node with no children, under the same condition as the section above minus
            ' the 17650 Contains term.
            nodo = CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(17012), lPermiso, EmbeddedStringReader.ReadString(20190)), EmbeddedStringReader.ReadString(20215))
            trvPermisos.Nodes.Add(nodo)
        End If

        ' Always attached. Its children are the only ones whose second field is lPermisoFunciones,
        ' so they switch with the 16844 test. Six are unconditional and a seventh is gated.
        nodo = CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(17012), lPermiso, EmbeddedStringReader.ReadString(20236)), EmbeddedStringReader.ReadString(20251))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(20280), lPermisoFunciones, EmbeddedStringReader.ReadString(20291)), EmbeddedStringReader.ReadString(20312)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(20280), lPermisoFunciones, EmbeddedStringReader.ReadString(20351)), EmbeddedStringReader.ReadString(20372)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(20280), lPermisoFunciones, EmbeddedStringReader.ReadString(20405)), EmbeddedStringReader.ReadString(20440)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(20280), lPermisoFunciones, EmbeddedStringReader.ReadString(20487)), EmbeddedStringReader.ReadString(20514)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(20280), lPermisoFunciones, EmbeddedStringReader.ReadString(20535)), EmbeddedStringReader.ReadString(20564)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(20280), lPermisoFunciones, EmbeddedStringReader.ReadString(18704)), EmbeddedStringReader.ReadString(20605)))
        If _permissionKeys.Contains(EmbeddedStringReader.ReadString(17565)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17586)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17603)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17620)) Or Operators.CompareString(_permissionKeys, EmbeddedStringReader.ReadString(17627), EmbeddedDataReader.ReadInt32(6764) <> 0) = EmbeddedDataReader.ReadInt32(6768) Then
            ' Uses the usual five-term gate, so the gated child lands last, after the six fixed
            ' ones.
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(20280), lPermisoFunciones, EmbeddedStringReader.ReadString(20650)), EmbeddedStringReader.ReadString(20673)))
        End If
        trvPermisos.Nodes.Add(nodo)

        ' Always attached, with five fixed children sharing the 20790 and 20823 texts.
        nodo = CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(17012), lPermiso, EmbeddedStringReader.ReadString(20704)), EmbeddedStringReader.ReadString(20735))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(20790), EmbeddedStringReader.ReadString(20823), EmbeddedStringReader.ReadString(20862)), EmbeddedStringReader.ReadString(20889)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(20790), EmbeddedStringReader.ReadString(20823), EmbeddedStringReader.ReadString(20936)), EmbeddedStringReader.ReadString(20953)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(20790), EmbeddedStringReader.ReadString(20823), EmbeddedStringReader.ReadString(21000)), EmbeddedStringReader.ReadString(21035)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(20790), EmbeddedStringReader.ReadString(20823), EmbeddedStringReader.ReadString(21088)), EmbeddedStringReader.ReadString(21113)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(20790), EmbeddedStringReader.ReadString(20823), EmbeddedStringReader.ReadString(21158)), EmbeddedStringReader.ReadString(21191)))
        trvPermisos.Nodes.Add(nodo)

        ' A childless root, attached for every value.
        nodo = CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(17012), lPermiso, EmbeddedStringReader.ReadString(21232)), EmbeddedStringReader.ReadString(21255))
        trvPermisos.Nodes.Add(nodo)

        If Operators.CompareString(_permissionKeys, EmbeddedStringReader.ReadString(16844), EmbeddedDataReader.ReadInt32(6772) <> 0) = EmbeddedDataReader.ReadInt32(6776) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17902)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17942)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17923)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(19322)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(18245)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(19347)) Then
            ' One of three outcomes, so every value gets at least one node here. The first branch
            ' adds a 995 node shown with the 21318 text and a 21359 node. The second branch adds
            ' only the 21359 node. The Else adds a 995 node shown with the 21427 text instead. The
            ' 16844 comparison is written first, but Or still evaluates all seven terms.
            nodo = CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(17012), lPermiso, EmbeddedStringReader.ReadString(995)), EmbeddedStringReader.ReadString(21318))
            trvPermisos.Nodes.Add(nodo)
            nodo = CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(17012), lPermiso, EmbeddedStringReader.ReadString(21359)), EmbeddedStringReader.ReadString(21378))
            trvPermisos.Nodes.Add(nodo)
        ElseIf Operators.CompareString(_permissionKeys, EmbeddedStringReader.ReadString(19869), EmbeddedDataReader.ReadInt32(6780) <> 0) = EmbeddedDataReader.ReadInt32(6784) Then
            ' Taken only when the first test failed and the whole value compares against the 19869
            ' text with its stored result.
            nodo = CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(17012), lPermiso, EmbeddedStringReader.ReadString(21359)), EmbeddedStringReader.ReadString(21378))
            trvPermisos.Nodes.Add(nodo)
        Else
            ' Taken for every value that matched neither test above.
            nodo = CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(17012), lPermiso, EmbeddedStringReader.ReadString(995)), EmbeddedStringReader.ReadString(21427))
            trvPermisos.Nodes.Add(nodo)
        End If

        If _permissionKeys.Contains(EmbeddedStringReader.ReadString(17603)) Then
            ' Added only when the value contains the 17603 text, with no other term.
            nodo = CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(17012), lPermiso, EmbeddedStringReader.ReadString(21496)), EmbeddedStringReader.ReadString(21519))
            trvPermisos.Nodes.Add(nodo)
        End If

        ' The largest section, always attached. Its children use the 21660 text and read the 16956
        ' text directly as the second field instead of lPermisoFunciones, so that field keeps its
        ' default even when the 16844 switch applies. The gated children are interleaved with the
        ' fixed ones, each keeping its place in the list whenever it is present.
        nodo = CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(17012), lPermiso, EmbeddedStringReader.ReadString(21604)), EmbeddedStringReader.ReadString(21625))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(21697)), EmbeddedStringReader.ReadString(21738)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(21777)), EmbeddedStringReader.ReadString(21812)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(21869)), EmbeddedStringReader.ReadString(21918)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(21971)), EmbeddedStringReader.ReadString(22024)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(22077)), EmbeddedStringReader.ReadString(22106)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(22155)), EmbeddedStringReader.ReadString(22186)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(22249)), EmbeddedStringReader.ReadString(22284)))
        If _permissionKeys.Contains(EmbeddedStringReader.ReadString(17565)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17586)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17603)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17620)) Or Operators.CompareString(_permissionKeys, EmbeddedStringReader.ReadString(17627), EmbeddedDataReader.ReadInt32(6788) <> 0) = EmbeddedDataReader.ReadInt32(6792) Then
            ' Uses the same five-term shape as the other gates in this section, each with its own
            ' stored integers.
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(22335)), EmbeddedStringReader.ReadString(22374)))
        End If
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(22415)), EmbeddedStringReader.ReadString(22454)))
        If Not (_permissionKeys.Contains(EmbeddedStringReader.ReadString(17565)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17586)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17603)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17620)) Or Operators.CompareString(_permissionKeys, EmbeddedStringReader.ReadString(17627), EmbeddedDataReader.ReadInt32(6796) <> 0) = EmbeddedDataReader.ReadInt32(6800)) Then
            ' Not wraps a test of the usual five-term shape, so this child goes to values that
            ' fail it. A value containing none of the 17565, 17586, 17603 or 17620 texts, whose
            ' 17627 comparison also misses its stored result, gets this child. Because the stored
            ' integers differ from the gate above, the code alone does not make these two children
            ' exclusive.
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(22495)), EmbeddedStringReader.ReadString(22520)))
        End If
        If _permissionKeys.Contains(EmbeddedStringReader.ReadString(17603)) Then
            ' Gated on the 17603 text alone, like the single node added earlier in the method.
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(22559)), EmbeddedStringReader.ReadString(22606)))
        End If
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(22655)), EmbeddedStringReader.ReadString(22696)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(22747)), EmbeddedStringReader.ReadString(22786)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(22827)), EmbeddedStringReader.ReadString(22866)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(22907)), EmbeddedStringReader.ReadString(22940)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(22981)), EmbeddedStringReader.ReadString(23026)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(23069)), EmbeddedStringReader.ReadString(23104)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(23141)), EmbeddedStringReader.ReadString(23172)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(23209)), EmbeddedStringReader.ReadString(23250)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(23287)), EmbeddedStringReader.ReadString(23322)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(23363)), EmbeddedStringReader.ReadString(17157)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(23392)), EmbeddedStringReader.ReadString(17301)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(23417)), EmbeddedStringReader.ReadString(17228)))
        If _permissionKeys.Contains(EmbeddedStringReader.ReadString(17565)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17586)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17603)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17620)) Or Operators.CompareString(_permissionKeys, EmbeddedStringReader.ReadString(17627), EmbeddedDataReader.ReadInt32(6804) <> 0) = EmbeddedDataReader.ReadInt32(6808) Then
            ' Uses the same gate shape and display text as the conditional link in the first
            ' section.
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(23442)), EmbeddedStringReader.ReadString(17721)))
        End If
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(23467)), EmbeddedStringReader.ReadString(23494)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(23523)), EmbeddedStringReader.ReadString(17546)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(23548)), EmbeddedStringReader.ReadString(23573)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(23592)), EmbeddedStringReader.ReadString(17469)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(23621)), EmbeddedStringReader.ReadString(23648)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(23669)), EmbeddedStringReader.ReadString(23696)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(23739)), EmbeddedStringReader.ReadString(18583)))
        If _permissionKeys.Contains(EmbeddedStringReader.ReadString(17603)) Then
            ' Another child gated only on the 17603 text.
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(23768)), EmbeddedStringReader.ReadString(23801)))
        End If
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(23828)), EmbeddedStringReader.ReadString(23873)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(23936)), EmbeddedStringReader.ReadString(23983)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(24026)), EmbeddedStringReader.ReadString(24069)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(24090)), EmbeddedStringReader.ReadString(24127)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(24162)), EmbeddedStringReader.ReadString(24201)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(24236)), EmbeddedStringReader.ReadString(24281)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(24328)), EmbeddedStringReader.ReadString(24363)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(24402)), EmbeddedStringReader.ReadString(24439)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(24474)), EmbeddedStringReader.ReadString(24501)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(24544)), EmbeddedStringReader.ReadString(24575)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(24616)), EmbeddedStringReader.ReadString(24635)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(24648)), EmbeddedStringReader.ReadString(24679)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(24724)), EmbeddedStringReader.ReadString(24763)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(24796)), EmbeddedStringReader.ReadString(24825)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(24848)), EmbeddedStringReader.ReadString(24879)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(24912)), EmbeddedStringReader.ReadString(24957)))
        If _permissionKeys.Contains(EmbeddedStringReader.ReadString(17565)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17586)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17603)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17620)) Or Operators.CompareString(_permissionKeys, EmbeddedStringReader.ReadString(17627), EmbeddedDataReader.ReadInt32(6812) <> 0) = EmbeddedDataReader.ReadInt32(6816) Then
            ' This gate and the two below test the same Contains texts but stay separate, so the
            ' fixed children between them keep their positions.
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(25000)), EmbeddedStringReader.ReadString(25025)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(25080)), EmbeddedStringReader.ReadString(25107)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(25190)), EmbeddedStringReader.ReadString(25221)))
        End If
        If _permissionKeys.Contains(EmbeddedStringReader.ReadString(17565)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17586)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17603)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17620)) Or Operators.CompareString(_permissionKeys, EmbeddedStringReader.ReadString(17627), EmbeddedDataReader.ReadInt32(6820) <> 0) = EmbeddedDataReader.ReadInt32(6824) Then
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(25294)), EmbeddedStringReader.ReadString(25327)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(25356)), EmbeddedStringReader.ReadString(25389)))
        End If
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(25418)), EmbeddedStringReader.ReadString(25441)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(25468)), EmbeddedStringReader.ReadString(25505)))
        If _permissionKeys.Contains(EmbeddedStringReader.ReadString(17565)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17586)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17603)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17620)) Or Operators.CompareString(_permissionKeys, EmbeddedStringReader.ReadString(17627), EmbeddedDataReader.ReadInt32(6828) <> 0) = EmbeddedDataReader.ReadInt32(6832) Then
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(25538)), EmbeddedStringReader.ReadString(25569)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(25596)), EmbeddedStringReader.ReadString(25631)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(25662)), EmbeddedStringReader.ReadString(25701)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(25748)), EmbeddedStringReader.ReadString(25783)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(25832)), EmbeddedStringReader.ReadString(25879)))
        End If
        If _permissionKeys.Contains(EmbeddedStringReader.ReadString(17902)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17923)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(17942)) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(18245)) Then
            ' Uses the four texts of the last branch of the earlier ElseIf chain, here as a plain
            ' If inside the section.
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(25924)), EmbeddedStringReader.ReadString(25965)))
        End If
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(26008)), EmbeddedStringReader.ReadString(26045)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(26078)), EmbeddedStringReader.ReadString(26117)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(26164)), EmbeddedStringReader.ReadString(26199)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(26238)), EmbeddedStringReader.ReadString(26287)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(26332)), EmbeddedStringReader.ReadString(26351)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(26382)), EmbeddedStringReader.ReadString(26421)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(21660), EmbeddedStringReader.ReadString(16956), EmbeddedStringReader.ReadString(26456)), EmbeddedStringReader.ReadString(26483)))
        ' Attached only after every child above, fixed or gated, has been added.
        trvPermisos.Nodes.Add(nodo)

        ' A childless root, attached for every value.
        nodo = CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(17012), lPermiso, EmbeddedStringReader.ReadString(26550)), EmbeddedStringReader.ReadString(26573))
        trvPermisos.Nodes.Add(nodo)

        ' VB's And binds tighter than Or, so this condition reads (A And B And C) Or D. Any value
        ' containing the 18245 text shows this node whatever the first three tests give. If(...,
        ' 1, 0) turns the Boolean from Contains into an Integer so it can be compared with a
        ' stored integer.
        If If(_permissionKeys.Contains(EmbeddedStringReader.ReadString(16844)), 1, 0) = EmbeddedDataReader.ReadInt32(6836) And (Operators.CompareString(_permissionKeys, EmbeddedStringReader.ReadString(19368), EmbeddedDataReader.ReadInt32(6840) <> 0) And &HFFFFFFFFL) > (EmbeddedDataReader.ReadInt32(6844) And &HFFFFFFFFL) And Operators.CompareString(_permissionKeys, EmbeddedStringReader.ReadString(17942), EmbeddedDataReader.ReadInt32(6848) <> 0) = EmbeddedDataReader.ReadInt32(6852) Or _permissionKeys.Contains(EmbeddedStringReader.ReadString(18245)) Then
            ' Uses the same third field, the 20190 text, as the childless node added earlier but a
            ' different display text. A value passing both conditions gets both nodes.
            nodo = CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(17012), lPermiso, EmbeddedStringReader.ReadString(20190)), EmbeddedStringReader.ReadString(26616))
            trvPermisos.Nodes.Add(nodo)
        End If

        ' Always attached with twelve fixed children. Its root's third field, the 19707 text, is
        ' also the third field of a fixed child in the section rooted on 19561. The children read
        ' the 16929 text directly as the second field, not lPermiso, so they keep it even when the
        ' 16844 switch applies.
        nodo = CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(17012), lPermiso, EmbeddedStringReader.ReadString(19707)), EmbeddedStringReader.ReadString(26655))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(26700), EmbeddedStringReader.ReadString(16929), EmbeddedStringReader.ReadString(26727)), EmbeddedStringReader.ReadString(26750)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(26700), EmbeddedStringReader.ReadString(16929), EmbeddedStringReader.ReadString(23548)), EmbeddedStringReader.ReadString(23573)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(26700), EmbeddedStringReader.ReadString(16929), EmbeddedStringReader.ReadString(26789)), EmbeddedStringReader.ReadString(26824)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(26700), EmbeddedStringReader.ReadString(16929), EmbeddedStringReader.ReadString(26861)), EmbeddedStringReader.ReadString(26882)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(26700), EmbeddedStringReader.ReadString(16929), EmbeddedStringReader.ReadString(26917)), EmbeddedStringReader.ReadString(26936)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(26700), EmbeddedStringReader.ReadString(16929), EmbeddedStringReader.ReadString(26969)), EmbeddedStringReader.ReadString(26990)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(26700), EmbeddedStringReader.ReadString(16929), EmbeddedStringReader.ReadString(27021)), EmbeddedStringReader.ReadString(27046)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(26700), EmbeddedStringReader.ReadString(16929), EmbeddedStringReader.ReadString(27103)), EmbeddedStringReader.ReadString(27130)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(26700), EmbeddedStringReader.ReadString(16929), EmbeddedStringReader.ReadString(27167)), EmbeddedStringReader.ReadString(27196)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(26700), EmbeddedStringReader.ReadString(16929), EmbeddedStringReader.ReadString(27281)), EmbeddedStringReader.ReadString(27312)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(26700), EmbeddedStringReader.ReadString(16929), EmbeddedStringReader.ReadString(27395)), EmbeddedStringReader.ReadString(27424)))
        nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(26700), EmbeddedStringReader.ReadString(16929), EmbeddedStringReader.ReadString(27485)), EmbeddedStringReader.ReadString(27504)))
        trvPermisos.Nodes.Add(nodo)

        ' All terms are joined by And, so every test must hold. Each (x And &HFFFFFFFFL) widens
        ' the Integer to Long and keeps its low 32 bits, which makes the > test unsigned. For
        ' example, a CompareString result of -1 becomes 4294967295 and is greater than any stored
        ' value masked the same way, while 0 stays 0 and 1 stays 1.
        If If(_permissionKeys.Contains(EmbeddedStringReader.ReadString(16844)), 1, 0) = EmbeddedDataReader.ReadInt32(6856) And (Operators.CompareString(_permissionKeys, EmbeddedStringReader.ReadString(19368), EmbeddedDataReader.ReadInt32(6860) <> 0) And &HFFFFFFFFL) > (EmbeddedDataReader.ReadInt32(6864) And &HFFFFFFFFL) And (Operators.CompareString(_permissionKeys, EmbeddedStringReader.ReadString(17942), EmbeddedDataReader.ReadInt32(6868) <> 0) And &HFFFFFFFFL) > (EmbeddedDataReader.ReadInt32(6872) And &HFFFFFFFFL) Then
            ' The root is created and attached only inside this If, so the section is absent when
            ' the test fails. Its twelve children share the 27565 text and read the 16929 text
            ' directly.
            nodo = CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(17012), lPermiso, EmbeddedStringReader.ReadString(27515)), EmbeddedStringReader.ReadString(27526))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(27565), EmbeddedStringReader.ReadString(16929), EmbeddedStringReader.ReadString(27572)), EmbeddedStringReader.ReadString(27587)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(27565), EmbeddedStringReader.ReadString(16929), EmbeddedStringReader.ReadString(27622)), EmbeddedStringReader.ReadString(27659)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(27565), EmbeddedStringReader.ReadString(16929), EmbeddedStringReader.ReadString(27698)), EmbeddedStringReader.ReadString(27719)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(27565), EmbeddedStringReader.ReadString(16929), EmbeddedStringReader.ReadString(27760)), EmbeddedStringReader.ReadString(27783)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(27565), EmbeddedStringReader.ReadString(16929), EmbeddedStringReader.ReadString(27846)), EmbeddedStringReader.ReadString(27883)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(27565), EmbeddedStringReader.ReadString(16929), EmbeddedStringReader.ReadString(27924)), EmbeddedStringReader.ReadString(27951)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(27565), EmbeddedStringReader.ReadString(16929), EmbeddedStringReader.ReadString(28002)), EmbeddedStringReader.ReadString(28021)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(27565), EmbeddedStringReader.ReadString(16929), EmbeddedStringReader.ReadString(19659)), EmbeddedStringReader.ReadString(28066)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(27565), EmbeddedStringReader.ReadString(16929), EmbeddedStringReader.ReadString(28123)), EmbeddedStringReader.ReadString(28144)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(27565), EmbeddedStringReader.ReadString(16929), EmbeddedStringReader.ReadString(28205)), EmbeddedStringReader.ReadString(28224)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(27565), EmbeddedStringReader.ReadString(16929), EmbeddedStringReader.ReadString(28281)), EmbeddedStringReader.ReadString(28304)))
            nodo.Nodes.Add(CrearPermiso(New Permisos(EmbeddedStringReader.ReadString(27565), EmbeddedStringReader.ReadString(16929), EmbeddedStringReader.ReadString(28367)), EmbeddedStringReader.ReadString(28392)))
            trvPermisos.Nodes.Add(nodo)
        End If
    End Sub

#End Region
End Class
