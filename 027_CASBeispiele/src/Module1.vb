' Runs a console menu that changes or lists the code access security policy at the "User" policy
' level. Main reads a key and dispatches to the action for it. Each action gets that level from
' GetPolLevelUser, then does one of three things. It adds a FullTrust union code group under the
' level's root code group, matched either by URL or by this assembly's strong name. It removes the
' URL group by name. Or it prints the code group tree. Changes are written with
' SecurityManager.SavePolicy after each add or remove.
Imports System.Security
Imports System.Security.Policy
Imports System.Security.Permissions
Imports System.Security.Principal

''' <summary>
''' CodeAccessSecurity-Implementierungen
''' </summary>
''' <remarks>Security Policy</remarks>
Module Module1

    Sub Main()
        ' Holds the numeric ConsoleKey value of the pressed key, narrowed to a Byte by ShowMenu.
        Dim inc As Byte
        Do
            inc = ShowMenu()
            Select Case inc
                ' The cases 49 to 52 are the ConsoleKey values of the top-row digit keys 1 to 4.
                ' Numpad digits have other ConsoleKey values, so they end the program like any
                ' other key, including 5.
                Case 49
                    UrlPolicyAnlegen()
                Case 50
                    StrongNamePolicyAnlegen()
                Case 51
                    RemoveUrlPolicy()
                Case 52
                    ListCodegroupStart()
                Case Else
                    Exit Sub
            End Select
            ' Waits for Enter so the action's output stays on screen before the menu is printed
            ' again.
            Console.ReadLine()
        Loop
    End Sub

    ''' <summary>
    ''' Menü anzeigen
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function ShowMenu() As Byte
        Console.WriteLine(New String("*"c, 48))
        Console.WriteLine("1. Codegruppe mit URL-Bedingung anlegen")
        Console.WriteLine("2. Codegruppe mit Strong Name-Bedingung anlegen")
        Console.WriteLine("3. Codegruppe entfernen")
        Console.WriteLine("4. Codegruppen auflisten")
        Console.WriteLine("5. Ende")
        Console.WriteLine(New String("*"c, 48))

        ' ReadKey(True) keeps the key from being echoed, and a single key press chooses the action
        ' without needing Enter.
        Return CByte(Console.ReadKey(True).Key)

    End Function

    ''' <summary>
    ''' Codegruppe entfernen
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub RemoveUrlPolicy()
        ' Must equal the Name given in UrlPolicyAnlegen. The comparison is exact, so the
        ' strong-name group "Kapitel 14-Policy (Strong)" is never matched here.
        Dim cdgrpName As String = "Kapitel 14-Policy"

        ' Hole Security-Policy-Level
        Dim lvl As System.Security.Policy.PolicyLevel = GetPolLevelUser()
        ' Only this caller checks for Nothing, so it prints nothing further when the lookup fails.
        If lvl Is Nothing Then Exit Sub
        ' Assumes the root code group is a UnionCodeGroup; the cast throws if it is not.
        Dim ucg As UnionCodeGroup = CType(lvl.RootCodeGroup, UnionCodeGroup)


        ' Codegruppe entfernen.
        For Each cg As CodeGroup In ucg.Children
            ' Only the first child with this name is handled. If the URL group was added twice,
            ' each call removes one copy.
            If cg.Name = cdgrpName Then
                Try
                    ' The removal is kept only if SavePolicy below succeeds without throwing.
                    ucg.RemoveChild(cg)
                    ' Change-Speichern
                    SecurityManager.SavePolicy()
                    Console.WriteLine("Codegruppe " & cdgrpName & " wurde entfernt.")
                    Exit Sub
                Catch ex As PolicyException
                    Console.ForegroundColor = ConsoleColor.Yellow
                    Console.WriteLine("Policy-Error: Codegruppe " & cdgrpName & " konnte nicht entfernt werden. {0}", ex.Message)
                    Console.ForegroundColor = ConsoleColor.White
                Catch ex As SystemException
                    Console.ForegroundColor = ConsoleColor.Yellow
                    Console.WriteLine("System-Error: Codegruppe " & cdgrpName & " konnte nicht entfernt werden. {0}", ex.Message)
                    Console.ForegroundColor = ConsoleColor.White
                End Try
                ' Leaves after a failed removal too, so later children with the same name are not
                ' tried.
                Exit Sub
            End If
        Next
        ' Reached only when no direct child of the root has the name; nested groups are not
        ' searched.
        Console.WriteLine("Codegruppe " & cdgrpName & " wurde nicht gefunden!")

    End Sub

    ''' <summary>
    ''' Benutzerdefinierte Codegruppe anlegen
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub UrlPolicyAnlegen()
        Dim cdegrp As CodeGroup
        ' The trailing asterisk makes the URL condition match any code below this share path.
        Dim dir As String = "\\fileserver.example\VSTO\*"

        Try

            ' Hole Security-Policy-Levels
            Dim lvl As System.Security.Policy.PolicyLevel = GetPolLevelUser()
            ' The new group is attached to the level's root, so it applies alongside the root's
            ' other children.
            cdegrp = CType(lvl.RootCodeGroup, UnionCodeGroup)
            ' Reuses the permission set the User level itself defines under the name FullTrust,
            ' unlike StrongNamePolicyAnlegen, which builds its own unrestricted set.
            Dim pmsVSTO As System.Security.PermissionSet = lvl.GetNamedPermissionSet("FullTrust")

            ' Membership-Condition
            Dim urlmc As New UrlMembershipCondition(dir)

            ' Policy-Statement
            Dim ps As New PolicyStatement(pmsVSTO)

            ' Codegruppe: Eigene Url Codegruppe(Membership-Condition, Policystatement)
            Dim ucgVSTO As New UnionCodeGroup(urlmc, ps)

            ' Eigenschaften setzen
            ucgVSTO.Description = "Codegruppe aus Kapitel 14"
            ' RemoveUrlPolicy finds the group by this exact name. Nothing here checks whether a
            ' group with this name already exists.
            ucgVSTO.Name = "Kapitel 14-Policy"

            ' Codegruppe der Policy anfügen
            cdegrp.AddChild(ucgVSTO)

            ' Änderungen speichern
            SecurityManager.SavePolicy()

            Console.WriteLine("Codegruppe wurde angelegt.")
        Catch ex As PolicyException
            Console.ForegroundColor = ConsoleColor.Yellow
            Console.WriteLine("Policy-Error: " & ex.Message)
            Console.ForegroundColor = ConsoleColor.White
        Catch ex As SystemException
            Console.ForegroundColor = ConsoleColor.Yellow
            Console.WriteLine("System-Error: " & ex.Message)
            Console.ForegroundColor = ConsoleColor.White
        End Try

    End Sub
    ''' <summary>
    ''' Benutzerdefinierte Codegruppe anlegen
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub StrongNamePolicyAnlegen()
        Dim cdegrp As CodeGroup
        ' The condition is built from the running program's own identity, so only this assembly is
        ' granted the permissions.
        Dim ass As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim name As String = ass.GetName.Name
        Dim pk() As Byte
        Dim asmVersion As Version = ass.GetName().Version

        Try
            ' Reading the key is handled separately so a failure here ends the method before any
            ' policy object is created.
            pk = ass.GetName.GetPublicKey
        Catch ex As SystemException
            Console.WriteLine("Fehler beim Lesen des Public Key.")
            Exit Sub
        End Try

        Try

            Dim strPK As New StrongNamePublicKeyBlob(pk)
            Dim strMC As StrongNameMembershipCondition
            ' Binds the public key, the simple name and the exact version. An assembly with
            ' another version number does not match.
            strMC = New StrongNameMembershipCondition(strPK, name, asmVersion)

            ' Permissions
            Dim cpms As New NamedPermissionSet("FullTrust", PermissionState.Unrestricted)


            ' Codegruppe
            Dim cdgrp1 As New UnionCodeGroup(strMC, New PolicyStatement(cpms))

            ' Properties
            cdgrp1.Description = "StrongName-Codegruppe aus Kapitel 14"
            cdgrp1.Name = "Kapitel 14-Policy (Strong)"

            ' The level is fetched only after the group is fully built, so an error while building
            ' the condition leaves the policy unchanged.
            Dim lvl As System.Security.Policy.PolicyLevel = GetPolLevelUser()
            cdegrp = CType(lvl.RootCodeGroup, UnionCodeGroup)

            cdegrp.AddChild(cdgrp1)

            SecurityManager.SavePolicy()
            Console.WriteLine("StrongName-Codegruppe wurde angelegt.")

        Catch ex As SecurityException
            Console.ForegroundColor = ConsoleColor.Yellow
            Console.WriteLine("Security-Error: " & ex.Message)
            Console.ForegroundColor = ConsoleColor.White
        Catch ex As PolicyException
            Console.ForegroundColor = ConsoleColor.Yellow
            Console.WriteLine("Policy-Error: " & ex.Message)
            Console.ForegroundColor = ConsoleColor.White
        Catch ex As SystemException
            Console.ForegroundColor = ConsoleColor.Yellow
            Console.WriteLine("System-Error: " & ex.Message)
            Console.ForegroundColor = ConsoleColor.White
        End Try

    End Sub
    ''' <summary>
    ''' Codegroup-Hierarchie aufrufen
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ListCodegroupStart()
        Dim pl As System.Security.Policy.PolicyLevel
        Dim cg As CodeGroup
        ' Starts at 0 and is raised by every ListCodeGroups call through its ByRef parameter.
        Dim cdgroupCount As Integer
        Try
            pl = GetPolLevelUser()

            ' Verbindung hat alle Codegruppen
            For Each cg In pl.RootCodeGroup.Children

                ' The root group itself is not printed or counted. Example: if the root has
                ' children A (containing A1) and B, the output is A with 3 stars, A1 with 6 and B
                ' with 3, and the count is 3.
                ListCodeGroups(cg, cdgroupCount)

            Next
            Console.ForegroundColor = ConsoleColor.Magenta
            Console.WriteLine("Anzahl Codegruppen: {0}", cdgroupCount)
            Console.ForegroundColor = ConsoleColor.White
        Catch ex As SystemException
            ' Fehlerbehandlung bei Zugriff auf Policies
            Console.WriteLine("Error: " & ex.Message)
        End Try

    End Sub

    ' Rekursive Funktion - Anfang
    Dim cgCounter As Integer
    ''' <summary>
    ''' Codegroups rekursiv auflisten
    ''' </summary>
    ''' <param name="GC">Code Group</param>
    ''' <param name="AnzahlCodeGruppen">Anzahl der Codegruppen</param>
    ''' <remarks></remarks>
    Public Sub ListCodeGroups(ByVal GC As CodeGroup, ByRef AnzahlCodeGruppen As Integer)
        Dim cg As CodeGroup

        ' Rekursion: 
        ' C.Children durchlaufen und den Vorgang wiederholen
        cgCounter = cgCounter + 1
        ' The depth counter is raised before printing, so top-level groups get 3 stars and each
        ' deeper level adds 3 more.
        Console.WriteLine(New String("*"c, cgCounter * 3) & "Codegruppe: " & GC.Name)
        AnzahlCodeGruppen = AnzahlCodeGruppen + 1
        For Each cg In GC.Children
            ListCodeGroups(cg, AnzahlCodeGruppen)
        Next
        ' Lowers the module-level depth again once all children are done, so sibling groups print
        ' at the same indentation.
        cgCounter = cgCounter - 1
    End Sub
    Private Function GetPolLevelUser() As System.Security.Policy.PolicyLevel
        Dim lev As System.Security.Policy.PolicyLevel
        Dim obj As PolicyLevel
        Dim pll As System.Collections.IEnumerator
        Try
            obj = Nothing

            ' Soll warscheinlich zu viele Resourcen in Anspruch nehmen, da die
            ' Policies alle durchlaufen werden, die aufgeführt sind, um eine
            ' spezielle zu finden ABER die Policy-Hierarchy enthält in der Regel 
            ' nur 4 Einträge, was keine große Resourcen verschwendung darstellt :-)
            pll = SecurityManager.PolicyHierarchy
            ' Walks the policy levels in the order SecurityManager.PolicyHierarchy gives them and
            ' stops at the first level whose Label is exactly "User".
            Do While pll.MoveNext
                lev = CType(pll.Current, PolicyLevel)
                If lev.Label = "User" Then
                    obj = lev
                    Exit Do
                End If
            Loop

            If obj Is Nothing Then
                ' hier wird überprüft, ob die Policy überhaupt gefunden wurde
                Throw New ApplicationException("User-Gruppe nicht gefunden - Probleme mit CAS-Konfiguration auf diesem Computer")
            End If
            Return obj
        Catch ex As SystemException
            Console.WriteLine("Error: " & ex.Message)
            ' Nothing is returned only when walking the hierarchy itself throws. RemoveUrlPolicy checks
            ' for it; other callers fail on lvl.RootCodeGroup with a NullReferenceException.
            Return Nothing
        End Try
    End Function

End Module
