Imports Microsoft.Win32
Imports System.Xml

Partial Public Class UserControl1
    Inherits System.Windows.Controls.UserControl

    ''' <summary>
    ''' Writes the fifty in-memory entry pairs (ZDYap1..ZDYap50 and ZDYmz1..ZDYmz50) into the
    ''' matching elements of the settings file and saves it back. The method only updates elements
    ''' that already exist. An entry whose element is absent from the file is skipped, and nothing
    ''' is added.
    ''' </summary>
    Public Sub ZDY_G()
        ' A new XmlDocument has PreserveWhitespace set to False, so the indentation between
        ' elements is dropped during Load. The ChildNodes lists walked below therefore hold the
        ' elements themselves rather than whitespace text nodes between them.
        Dim Xdom1 As New XmlDocument

        ' The path is taken from the executable's folder, so the same file is read and written
        ' whatever directory the program is started from.
        Try
            ' Load parses the whole file into memory, and the blocks below change only that copy.
            ' Nothing reaches the disk until the Save at the end, so an exception raised in any
            ' block leaves the file as it was. A missing file and malformed XML both end up in the
            ' same Catch.
            Xdom1.Load(AppDomain.CurrentDomain.BaseDirectory & "自定义\ZDY.xml")
        Catch ex As Exception
            ' A failed load leaves Xdom1 empty. The warning is shown only when Bo_ZDY is False;
            ' otherwise the failure is silent. Either way the root lookup below then finds nothing
            ' and the method returns without saving, so a file that cannot be read is never
            ' overwritten.
            If Bo_ZDY = False Then
                ' MsgBox is modal, so the method waits here until the box is closed. Execution
                ' then continues after End Try rather than leaving the method. Bo_ZDY affects only
                ' whether this message appears. It has no effect on which entries are written or
                ' on the save.
                MsgBox("配置文件打开错误！")
            End If


        End Try


        ' The XPath is evaluated from the document node, so this matches only a document element
        ' named exactly "CPath" (case-sensitive). Any other root name means nothing is written or
        ' saved.
        Dim root As XmlNode = Xdom1.SelectSingleNode("CPath")
        ' The method also ends here, with no message whatever Bo_ZDY holds, when the file loads
        ' but its root has another name. A default namespace declared on the root has the same
        ' effect. An unprefixed name in XPath matches only elements with no namespace, so
        ' SelectSingleNode returns Nothing even for a root named CPath.
        If root Is Nothing Then Exit Sub
        ' Every entry block below walks this same child list from the start. The blocks can be
        ' reordered or removed independently without affecting one another.
        Dim nodes = root.ChildNodes

        ' Entry 1. Each block finds the first child whose ID attribute equals the entry number,
        ' then sets its PathNN and MZNN children. For example, ID "7" pairs with Path07 and MZ07.
        For Each node As XmlNode In nodes
            ' Each child of CPath is treated as an element, so the file is expected to hold only
            ' element children under the root.
            Dim ele As XmlElement = node
            ' The ID is compared as a string. "1" matches, while "01" or " 1" do not. GetAttribute
            ' yields an empty string when the attribute is missing, so such a child never matches
            ' any entry.
            If ele.GetAttribute("ID") = "1" Then
                ' Setting InnerText changes only the children of r1. It never changes this list or
                ' the list of root children, so the writes made inside the loops do not disturb
                ' either enumeration.
                Dim rnode As XmlNodeList = ele.ChildNodes
                ' Children are visited in document order. For an entry holding Path01, MZ01 and
                ' then a third element, the loop runs twice and stops at MZ01, so the third
                ' element is never looked at.
                For Each rn As XmlNode In rnode
                    ' Inside an entry, children are also taken as elements and matched by exact,
                    ' case-sensitive name.
                    Dim r1 As XmlElement = rn
                    ' Setting InnerText replaces whatever content the element had with a single
                    ' text node. Special characters in the value are escaped on save, not parsed
                    ' as markup.
                    If r1.Name = "Path01" Then
                        ' The Path check does not end the scan. If an entry holds two Path01
                        ' elements before MZ01, both are set to ZDYap1, because each one is
                        ' visited and matched in turn.
                        r1.InnerText = ZDYap1
                    End If
                    ' The name check is for MZ, and finding it ends the scan of this entry's
                    ' children. Path01 must therefore come before MZ01 within the entry. If MZ01
                    ' comes first, Path01 is left unchanged.
                    If r1.Name = "MZ01" Then
                        ' Because the scan ends here, only the first MZ01 in an entry is written.
                        ' A second MZ01 further down keeps its old text.
                        r1.InnerText = ZDYmz1
                        ' This leaves only the inner loop. The outer loop is left by the Exit For
                        ' after it.
                        Exit For
                    End If

                Next
                ' Only the first child carrying this ID is updated. Later children with a
                ' duplicate ID keep their old values. If the entry has no MZ01 child, the inner
                ' loop runs to the end and the Path write still stands.
                Exit For
            End If
        Next

        ' Entry 2 follows the same pattern. Attribute values are unpadded ("2"), while element
        ' names use two digits ("Path02", "MZ02").
        For Each node As XmlNode In nodes
            ' This assignment converts the node to an element at run time. A comment or processing
            ' instruction placed directly under CPath cannot be converted. No Try surrounds this
            ' code, so the resulting exception leaves ZDY_G before the save and the file stays
            ' unchanged.
            Dim ele As XmlElement = node

            ' GetAttribute matches the attribute name exactly. A child written with id="2" in
            ' lower case, or with ID="02", is not matched by this block or by any other, and it
            ' keeps its old values.
            If ele.GetAttribute("ID") = "2" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path02" Then
                        ' The field suffix follows the unpadded ID, while the element name is
                        ' padded. So ZDYap2 lands in Path02 and ZDYmz2 in MZ02.
                        r1.InnerText = ZDYap2
                    End If
                    If r1.Name = "MZ02" Then
                        r1.InnerText = ZDYmz2
                        Exit For
                    End If

                Next
                ' This exit runs as soon as the first child with ID 2 is found, whether or not
                ' that child held Path02 or MZ02. Suppose the first such child has neither, and a
                ' later child with ID 2 does. The later child is never reached, and nothing is
                ' written for entry 2.
                Exit For
            End If

        Next

        ' Each block starts again from the first child of CPath. With fifty entries stored in ID
        ' order, block k stops after k children, so one call visits 1 + 2 + ... + 50 = 1275
        ' children in total. Storing the entries in another order changes only this count, not the
        ' result.
        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            ' Only the ID attribute is tested. The entry element's own tag name is never checked,
            ' so any element name works as long as it carries ID="3".
            If ele.GetAttribute("ID") = "3" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path03" Then
                        ' The fields are only read here, and the method never assigns to them. The
                        ' text written is whatever they hold at the moment ZDY_G is called.
                        r1.InnerText = ZDYap3

                    End If
                    ' XmlElement.Name includes any namespace prefix, so an element written as
                    ' x:MZ03 does not match. Neither does one named MZ3 without the leading zero.
                    If r1.Name = "MZ03" Then
                        r1.InnerText = ZDYmz3
                        Exit For

                    End If
                Next
                ' The exit sits inside the If, so children with other IDs are simply passed over.
                ' When no child has ID 3, the loop runs to the end, nothing is written for this
                ' entry and no message is shown.
                Exit For
            End If

        Next

        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "4" Then
                ' ChildNodes holds only the direct children of the entry. A Path04 or MZ04 wrapped
                ' in a further element inside the entry is not found.
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path04" Then
                        r1.InnerText = ZDYap4
                    End If
                    If r1.Name = "MZ04" Then
                        ' An entry holding MZ04 but no Path04 still gets its MZ04 written. The two
                        ' writes do not depend on each other.
                        r1.InnerText = ZDYmz4
                        Exit For
                    End If

                Next
                ' The blocks look entries up by ID, not by position, so the order of entries in
                ' the file does not matter. A file listing ID 50 before ID 1 still has both
                ' entries updated.
                Exit For
            End If

        Next

        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "5" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path05" Then
                        r1.InnerText = ZDYap5
                    End If
                    If r1.Name = "MZ05" Then
                        ' Ending the scan at MZ05 keeps its cost to the position of MZ05 within
                        ' the entry. With Path05 first and MZ05 second, the inner loop runs
                        ' exactly twice.
                        r1.InnerText = ZDYmz5
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            ' When a block is added or edited, the ID string, the two element names and the two
            ' field names must all carry the same number. Suppose this line read "7" while the
            ' rest still said 06. The block would find entry 7, look for Path06 and MZ06 inside
            ' it, and write nothing.
            If ele.GetAttribute("ID") = "6" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path06" Then
                        r1.InnerText = ZDYap6
                    End If
                    If r1.Name = "MZ06" Then
                        r1.InnerText = ZDYmz6
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next

        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "7" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path07" Then
                        ' Traced for entry 7: the outer loop stops at the first child with ID="7".
                        ' Inside it, Path07 receives ZDYap7, then MZ07 receives ZDYmz7 and ends
                        ' the inner scan. The outer Exit For then ends the search for this entry.
                        r1.InnerText = ZDYap7
                    End If
                    If r1.Name = "MZ07" Then
                        r1.InnerText = ZDYmz7
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        ' Each For Each declares its loop variable and the variables inside it with block scope.
        ' So node, ele, rnode and r1 are fresh in every block, and only the shared nodes list
        ' carries over from the previous entry.
        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "8" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    ' Names for entries 1 to 9 carry a leading zero, so an element named Path8 is
                    ' not matched here and keeps its old text.
                    If r1.Name = "Path08" Then
                        r1.InnerText = ZDYap8
                    End If
                    If r1.Name = "MZ08" Then
                        r1.InnerText = ZDYmz8
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "9" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path09" Then
                        ' InnerText replaces only child nodes. Attributes are not child nodes, so
                        ' any attributes Path09 carries survive the write and are saved unchanged.
                        r1.InnerText = ZDYap9
                    End If
                    If r1.Name = "MZ09" Then
                        r1.InnerText = ZDYmz9
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            ' From entry 10 onward, the attribute value and the name suffix have the same digits
            ' ("10" with Path10 and MZ10). Entries 1 to 9 differ by the leading zero in the names.
            If ele.GetAttribute("ID") = "10" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path10" Then
                        r1.InnerText = ZDYap10
                    End If
                    If r1.Name = "MZ10" Then
                        r1.InnerText = ZDYmz10
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            ' The comparison is made on the whole string. ID="011" or ID="11.0" is not treated as
            ' entry 11, even though it reads as the same number.
            If ele.GetAttribute("ID") = "11" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path11" Then
                        r1.InnerText = ZDYap11
                    End If
                    If r1.Name = "MZ11" Then
                        r1.InnerText = ZDYmz11
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "12" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    ' Only entry 12's own children are searched here. A Path12 placed inside the
                    ' entry with ID 13 is ignored by this block. It is also ignored by block 13,
                    ' which looks only for Path13 and MZ13.
                    If r1.Name = "Path12" Then
                        r1.InnerText = ZDYap12
                    End If
                    If r1.Name = "MZ12" Then
                        r1.InnerText = ZDYmz12
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        ' root.ChildNodes is a live list of the root's children. No block adds or removes children
        ' of CPath, so all fifty passes walk the same set of entries.
        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "13" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path13" Then
                        r1.InnerText = ZDYap13
                    End If
                    If r1.Name = "MZ13" Then
                        r1.InnerText = ZDYmz13
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "14" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path14" Then
                        r1.InnerText = ZDYap14
                    End If
                    If r1.Name = "MZ14" Then
                        r1.InnerText = ZDYmz14
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "15" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path15" Then
                        r1.InnerText = ZDYap15
                    End If
                    If r1.Name = "MZ15" Then
                        r1.InnerText = ZDYmz15
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "16" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    ' The same run-time conversion applies at this level. Text or a comment
                    ' sitting between the elements of an entry cannot become an XmlElement, and
                    ' the resulting exception ends the method before anything is saved.
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path16" Then
                        r1.InnerText = ZDYap16
                    End If
                    If r1.Name = "MZ16" Then
                        r1.InnerText = ZDYmz16
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            ' Equality is tested on the complete value. The block for "1" never picks up an entry
            ' whose ID is "17", and this block never picks up "1".
            If ele.GetAttribute("ID") = "17" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path17" Then
                        r1.InnerText = ZDYap17
                    End If
                    If r1.Name = "MZ17" Then
                        r1.InnerText = ZDYmz17
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "18" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path18" Then
                        r1.InnerText = ZDYap18
                    End If
                    If r1.Name = "MZ18" Then
                        r1.InnerText = ZDYmz18
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "19" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path19" Then
                        r1.InnerText = ZDYap19
                    End If
                    If r1.Name = "MZ19" Then
                        r1.InnerText = ZDYmz19
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "20" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path20" Then
                        r1.InnerText = ZDYap20
                    End If
                    If r1.Name = "MZ20" Then
                        r1.InnerText = ZDYmz20
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            ' An entry with no children, such as a self-closing element with ID="21", leaves the
            ' inner loop with nothing to visit. The outer Exit For still runs, and the entry stays
            ' empty.
            If ele.GetAttribute("ID") = "21" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path21" Then
                        r1.InnerText = ZDYap21
                    End If
                    If r1.Name = "MZ21" Then
                        r1.InnerText = ZDYmz21
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "22" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path22" Then
                        r1.InnerText = ZDYap22
                    End If
                    If r1.Name = "MZ22" Then
                        r1.InnerText = ZDYmz22
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "23" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path23" Then
                        r1.InnerText = ZDYap23
                    End If
                    If r1.Name = "MZ23" Then
                        r1.InnerText = ZDYmz23
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "24" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path24" Then
                        r1.InnerText = ZDYap24
                    End If
                    If r1.Name = "MZ24" Then
                        r1.InnerText = ZDYmz24
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "25" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path25" Then
                        r1.InnerText = ZDYap25
                    End If
                    If r1.Name = "MZ25" Then
                        ' The scan stops at the first MZ, so each entry has at most one MZ element
                        ' written per call, and at most fifty in all across the method. An entry
                        ' gets more than one Path write only when Path elements repeat before its
                        ' MZ.
                        r1.InnerText = ZDYmz25
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "26" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path26" Then
                        r1.InnerText = ZDYap26
                    End If
                    If r1.Name = "MZ26" Then
                        r1.InnerText = ZDYmz26
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "27" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path27" Then
                        r1.InnerText = ZDYap27
                    End If
                    If r1.Name = "MZ27" Then
                        r1.InnerText = ZDYmz27
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "28" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path28" Then
                        r1.InnerText = ZDYap28
                    End If
                    If r1.Name = "MZ28" Then
                        r1.InnerText = ZDYmz28
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "29" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path29" Then
                        r1.InnerText = ZDYap29
                    End If
                    If r1.Name = "MZ29" Then
                        r1.InnerText = ZDYmz29
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "30" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path30" Then
                        r1.InnerText = ZDYap30
                    End If
                    If r1.Name = "MZ30" Then
                        r1.InnerText = ZDYmz30
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "31" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path31" Then
                        r1.InnerText = ZDYap31
                    End If
                    If r1.Name = "MZ31" Then
                        r1.InnerText = ZDYmz31
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "32" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path32" Then
                        r1.InnerText = ZDYap32
                    End If
                    If r1.Name = "MZ32" Then
                        r1.InnerText = ZDYmz32
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "33" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path33" Then
                        r1.InnerText = ZDYap33
                    End If
                    If r1.Name = "MZ33" Then
                        r1.InnerText = ZDYmz33
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            ' Entries are searched only among the direct children of CPath. An element with
            ' ID="34" nested one level deeper, inside another child, is never found.
            If ele.GetAttribute("ID") = "34" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path34" Then
                        r1.InnerText = ZDYap34
                    End If
                    If r1.Name = "MZ34" Then
                        r1.InnerText = ZDYmz34
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "35" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path35" Then
                        r1.InnerText = ZDYap35
                    End If
                    If r1.Name = "MZ35" Then
                        r1.InnerText = ZDYmz35
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "36" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path36" Then
                        r1.InnerText = ZDYap36
                    End If
                    If r1.Name = "MZ36" Then
                        r1.InnerText = ZDYmz36
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "37" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path37" Then
                        r1.InnerText = ZDYap37
                    End If
                    If r1.Name = "MZ37" Then
                        r1.InnerText = ZDYmz37
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "38" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path38" Then
                        r1.InnerText = ZDYap38
                    End If
                    If r1.Name = "MZ38" Then
                        r1.InnerText = ZDYmz38
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "39" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path39" Then
                        r1.InnerText = ZDYap39
                    End If
                    If r1.Name = "MZ39" Then
                        r1.InnerText = ZDYmz39
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "40" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path40" Then
                        r1.InnerText = ZDYap40
                    End If
                    If r1.Name = "MZ40" Then
                        r1.InnerText = ZDYmz40
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            ' A Path41 or MZ41 placed directly under CPath, outside any entry, is never written.
            ' At this level the code looks only at the ID attribute, and such an element has none.
            If ele.GetAttribute("ID") = "41" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path41" Then
                        r1.InnerText = ZDYap41
                    End If
                    If r1.Name = "MZ41" Then
                        r1.InnerText = ZDYmz41
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "42" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path42" Then
                        r1.InnerText = ZDYap42
                    End If
                    If r1.Name = "MZ42" Then
                        r1.InnerText = ZDYmz42
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "43" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path43" Then
                        r1.InnerText = ZDYap43
                    End If
                    If r1.Name = "MZ43" Then
                        r1.InnerText = ZDYmz43
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "44" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path44" Then
                        r1.InnerText = ZDYap44
                    End If
                    If r1.Name = "MZ44" Then
                        r1.InnerText = ZDYmz44
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            ' Load and Save are synchronous calls. The whole read, update and write sequence
            ' finishes on the calling thread before ZDY_G returns.
            If ele.GetAttribute("ID") = "45" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path45" Then
                        r1.InnerText = ZDYap45
                    End If
                    If r1.Name = "MZ45" Then
                        r1.InnerText = ZDYmz45
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "46" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path46" Then
                        r1.InnerText = ZDYap46
                    End If
                    If r1.Name = "MZ46" Then
                        r1.InnerText = ZDYmz46
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "47" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    ' Each element is written when the scan reaches it, so the two writes happen
                    ' in the order the elements appear in the entry, not the order of these If
                    ' statements. The If order could matter only for an element matching both
                    ' names, and no name can.
                    If r1.Name = "Path47" Then
                        r1.InnerText = ZDYap47
                    End If
                    If r1.Name = "MZ47" Then
                        r1.InnerText = ZDYmz47
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            If ele.GetAttribute("ID") = "48" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path48" Then
                        r1.InnerText = ZDYap48
                    End If
                    If r1.Name = "MZ48" Then
                        r1.InnerText = ZDYmz48
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            ' The number of entries handled is set only by the number of blocks. No count or loop
            ' bound elsewhere in the method limits it to fifty.
            If ele.GetAttribute("ID") = "49" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path49" Then
                        r1.InnerText = ZDYap49
                    End If
                    If r1.Name = "MZ49" Then
                        r1.InnerText = ZDYmz49
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next


        ' Entry 50 is the last one handled. Any child with a higher ID is left untouched and still
        ' written back unchanged by the save below.
        For Each node As XmlNode In nodes
            Dim ele As XmlElement = node

            ' After this block, every ID from 1 to 50 has had exactly one search, and each search
            ' wrote into at most one entry.
            If ele.GetAttribute("ID") = "50" Then
                Dim rnode As XmlNodeList = ele.ChildNodes
                For Each rn As XmlNode In rnode
                    Dim r1 As XmlElement = rn
                    If r1.Name = "Path50" Then
                        r1.InnerText = ZDYap50
                    End If
                    If r1.Name = "MZ50" Then
                        r1.InnerText = ZDYmz50
                        Exit For
                    End If

                Next
                Exit For
            End If

        Next

        ' The save runs once the root was found, even if some or all entries had no matching
        ' element. In that case the file is rewritten with its existing values. It uses the same
        ' path as the load.
        Try
            ' Save writes the whole in-memory tree, so untouched entries and any XML declaration
            ' go back out with it. When the declaration names an encoding, that encoding is used
            ' for the file. Whitespace was dropped on load, so the saved layout can differ from
            ' the original even when no text changed. ZDY_G returns no result, so a caller cannot
            ' tell whether the save succeeded except by the message below.
            Xdom1.Save(AppDomain.CurrentDomain.BaseDirectory & "自定义\ZDY.xml")
        Catch es As Exception
            ' Unlike the load warning, this message does not depend on Bo_ZDY and is shown on any
            ' save failure. The in-memory document is then discarded and the file keeps its
            ' previous content unless the failure happened partway through writing.
            MsgBox("保存失败！")
        End Try


    End Sub
End Class
