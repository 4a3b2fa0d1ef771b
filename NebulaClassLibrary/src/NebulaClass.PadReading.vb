Option Strict Off
Option Explicit On

Partial Public Class NebulaClass

    ' This class is for the main Nebula Object itself.

    Public Sub 讀全PAD數據集(ByVal dsDataset As System.Data.DataSet)
        ' Fills uPAD from a data set loaded from a PAD file, one section table at a time, reading
        ' only the first row of each. Each section sits in its own Try so that one absent or
        ' malformed section does not stop the rest. A failure adds a sentence to psMessage.
        ' Failures in company, contact, program, file, English description, application URL and
        ' download URL data also set Missing_Critical_Information.
        pbSuccess = False
        ' psMessage is rebuilt on every call. Each section message ends with ". " so several
        ' failures read as consecutive sentences, e.g. "Contact Information Incomplete/Error. File
        ' Information Incomplete/Error. ".
        psMessage = ""
        ' Is and = share one precedence level and group left to right, so this reads as (dsDataset
        ' Is Nothing) = False and holds only for a non-Nothing data set. pbSuccess was set False
        ' above, so any path that does not reach the end of the outer Try returns with it still
        ' False.
        If dsDataset Is Nothing = False Then
            ' Everything from here on runs under one outer Try. Missing_Critical_Information is
            ' cleared first so that only sections failing in this call can set it.
            Try
                'code to get each piece of XML from PAD file.
                uPAD.Missing_Critical_Information = False

                ' rwRow is not declared in this method, so it is class-level state that every
                ' section below reuses. Each successful Rows(0) overwrites it, and after the call
                ' it still refers to the last row fetched.
                Try
                    ' Tables(name) returns Nothing for an absent table, Rows(0) throws on an empty
                    ' one, and Item throws for an absent column. All of these end in the section's
                    ' Catch, which is how a missing section is detected.
                    rwRow = dsDataset.Tables("MASTER_PAD_VERSION_INFO").Rows(0)
                    ' All three columns are required. The first missing one throws, and the Catch
                    ' then blanks all three. Either all three editor values come from this row or
                    ' all three end empty, so a half-read set never survives.
                    uPAD.MASTER_PAD_VERSION = rwRow.Item("MASTER_PAD_VERSION")
                    uPAD.MASTER_PAD_EDITOR = rwRow.Item("MASTER_PAD_EDITOR")
                    uPAD.MASTER_PAD_INFO = rwRow.Item("MASTER_PAD_INFO")
                Catch ex As Exception
                    ' Unlike most sections, this one blanks all three fields on failure, and the
                    ' failure is not treated as critical.
                    uPAD.MASTER_PAD_VERSION = ""
                    uPAD.MASTER_PAD_EDITOR = ""
                    uPAD.MASTER_PAD_INFO = ""
                    ' psMessage was emptied at the start of the call, so when this section fails
                    ' its sentence is always the first one in the message.
                    psMessage = psMessage & "PAD Editor Data Incomplete/Error. "
                End Try
                ' Only the presence of a table with this exact name is tested; nothing in it is
                ' read.
                If dsDataset.Tables.Contains("BribeRex") Then
                    ' This check does not depend on any section around it. The flag is written on
                    ' every call, True or False, so a True from an earlier data set does not carry
                    ' over.
                    uPAD.By_Briberex = True
                Else
                    uPAD.By_Briberex = False
                End If
                ' Company_Name and Company_WebSite_URL are the only required columns in
                ' Company_Info. Company_Name is read first, so a row without it fails before any
                ' location field is touched.
                Try
                    rwRow = dsDataset.Tables("Company_Info").Rows(0)
                    uPAD.Company_Name = rwRow.Item("Company_Name")
                    ' The Columns.Contains test is what makes Address_1 optional. Without it, Item
                    ' would throw for a missing column, and the whole company section would be
                    ' reported as failed and critical.
                    If rwRow.Table.Columns.Contains("Address_1") Then
                        uPAD.Address_1 = rwRow.Item("Address_1")
                    Else
                        uPAD.Address_1 = ""
                    End If
                    If rwRow.Table.Columns.Contains("Address_2") Then
                        uPAD.Address_2 = rwRow.Item("Address_2")
                    Else
                        uPAD.Address_2 = ""
                    End If
                    If rwRow.Table.Columns.Contains("City_Town") Then
                        uPAD.City_Town = rwRow.Item("City_Town")
                    Else
                        uPAD.City_Town = ""
                    End If
                    If rwRow.Table.Columns.Contains("State_Province") Then
                        uPAD.State_Province = rwRow.Item("State_Province")
                    Else
                        uPAD.State_Province = ""
                    End If
                    If rwRow.Table.Columns.Contains("Zip_Postal_Code") Then
                        uPAD.Zip_Postal_Code = rwRow.Item("Zip_Postal_Code")
                    Else
                        uPAD.Zip_Postal_Code = ""
                    End If
                    ' Country is defaulted the same way as the address lines. A company row with
                    ' only Company_Name and Company_WebSite_URL therefore succeeds, with all six
                    ' location fields set to empty strings.
                    If rwRow.Table.Columns.Contains("Country") Then
                        uPAD.Country = rwRow.Item("Country")
                    Else
                        uPAD.Country = ""
                    End If
                    ' The website URL is read last. If it is missing, Company_Name and all six
                    ' location fields have already been updated from this row, yet the section is
                    ' still reported as failed and critical.
                    uPAD.Company_WebSite_URL = rwRow.Item("Company_WebSite_URL")
                Catch ex As Exception
                    ' This Catch resets nothing. Fields assigned before the failing column hold
                    ' the new values, and the rest keep whatever uPAD held before the call.
                    psMessage = psMessage & "Company Information Incomplete/Error. "
                    ' Setting the flag does not stop the read, and the contact section runs next
                    ' as usual.
                    uPAD.Missing_Critical_Information = True
                End Try

                ' All six Contact_Info columns are required and are read in this order. For
                ' example, a row missing only Contact_Email updates the author names, the author
                ' email and the contact names, then fails and marks the data critical.
                Try
                    rwRow = dsDataset.Tables("Contact_Info").Rows(0)
                    uPAD.Author_First_Name = rwRow.Item("Author_First_Name")
                    uPAD.Author_Last_Name = rwRow.Item("Author_Last_Name")
                    uPAD.Author_Email = rwRow.Item("Author_Email")
                    uPAD.Contact_First_Name = rwRow.Item("Contact_First_Name")
                    uPAD.Contact_Last_Name = rwRow.Item("Contact_Last_Name")
                    uPAD.Contact_Email = rwRow.Item("Contact_Email")
                Catch ex As Exception
                    ' Contact data is critical. As with company data, fields after the failing
                    ' column are not cleared here.
                    psMessage = psMessage & "Contact Information Incomplete/Error. "
                    uPAD.Missing_Critical_Information = True
                End Try

                ' The three email columns are required and come first. A missing Sales_Email
                ' therefore throws before any phone column is checked, and all seven support
                ' fields keep their earlier values. The four phone columns are optional and
                ' default to empty strings.
                Try
                    rwRow = dsDataset.Tables("Support_Info").Rows(0)
                    uPAD.Sales_Email = rwRow.Item("Sales_Email")
                    uPAD.Support_Email = rwRow.Item("Support_Email")
                    uPAD.General_Email = rwRow.Item("General_Email")
                    ' Once the emails are read, no missing column can make this section throw,
                    ' because each phone column is guarded. A Support_Info row holding only the
                    ' three email columns succeeds with four empty phone fields.
                    If rwRow.Table.Columns.Contains("Sales_Phone") Then
                        uPAD.Sales_Phone = rwRow.Item("Sales_Phone")
                    Else
                        uPAD.Sales_Phone = ""
                    End If
                    If rwRow.Table.Columns.Contains("Support_Phone") Then
                        uPAD.Support_Phone = rwRow.Item("Support_Phone")
                    Else
                        uPAD.Support_Phone = ""
                    End If
                    If rwRow.Table.Columns.Contains("General_Phone") Then
                        uPAD.General_Phone = rwRow.Item("General_Phone")
                    Else
                        uPAD.General_Phone = ""
                    End If
                    If rwRow.Table.Columns.Contains("Fax_Phone") Then
                        uPAD.Fax_Phone = rwRow.Item("Fax_Phone")
                    Else
                        uPAD.Fax_Phone = ""
                    End If
                Catch ex As Exception
                    ' Support data is not critical: a failure only adds to the message and leaves
                    ' unread fields as they were.
                    psMessage = psMessage & "Support Information Incomplete/Error. "
                End Try

                ' Apart from Program_Cost_Other_Code and Program_Cost_Other, every column read in
                ' this block is required. The first missing one stops the block, so the fields
                ' after it keep the values they held before the call.
                Try
                    ' Rows(0) is taken without checking the row count. An empty Program_Info table
                    ' throws here before any field is assigned, so the whole program record from
                    ' before the call stays in place.
                    rwRow = dsDataset.Tables("Program_Info").Rows(0)
                    uPAD.Program_Name = rwRow.Item("Program_Name")
                    uPAD.Program_Version = rwRow.Item("Program_Version")
                    uPAD.Program_Release_Month = rwRow.Item("Program_Release_Month")
                    uPAD.Program_Release_Day = rwRow.Item("Program_Release_Day")
                    uPAD.Program_Release_Year = rwRow.Item("Program_Release_Year")
                    ' The date is built as text and not parsed, so no date check happens here:
                    ' month "3", day "15" and year "2009" give "3/15/2009". It comes after all
                    ' three parts are read, so a failure on any part leaves Program_Release_Date
                    ' as it was before the call.
                    uPAD.Program_Release_Date = uPAD.Program_Release_Month & "/" & uPAD.Program_Release_Day & "/" & uPAD.Program_Release_Year
                    ' Program_Cost_Dollars is read after the date is built. A row that lacks the
                    ' cost column still gets a fresh Program_Release_Date before the section
                    ' fails.
                    uPAD.Program_Cost_Dollars = rwRow.Item("Program_Cost_Dollars")
                    ' The two Other cost columns are the only optional ones in this section. Each
                    ' defaults to an empty string, so a row that gives only a dollar cost passes
                    ' this part.
                    If rwRow.Table.Columns.Contains("Program_Cost_Other_Code") Then
                        uPAD.Program_Cost_Other_Code = rwRow.Item("Program_Cost_Other_Code")
                    Else
                        uPAD.Program_Cost_Other_Code = ""
                    End If
                    If rwRow.Table.Columns.Contains("Program_Cost_Other") Then
                        uPAD.Program_Cost_Other = rwRow.Item("Program_Cost_Other")
                    Else
                        uPAD.Program_Cost_Other = ""
                    End If
                    ' From Program_Type onward every column is required again. A row that gets
                    ' past the optional cost columns can still fail here, and the fields from this
                    ' point to Program_System_Requirements then keep their earlier values.
                    uPAD.Program_Type = rwRow.Item("Program_Type")
                    uPAD.Program_Release_Status = rwRow.Item("Program_Release_Status")
                    uPAD.Program_Install_Support = rwRow.Item("Program_Install_Support")
                    uPAD.Program_OS_Support = rwRow.Item("Program_OS_Support")
                    uPAD.Program_Language = rwRow.Item("Program_Language")

                    ' Program_Change_Info is required like the fields around it. A row without it
                    ' fails the whole section as critical and leaves the category, class and
                    ' system requirement fields unchanged.
                    uPAD.Program_Change_Info = rwRow.Item("Program_Change_Info")

                    uPAD.Program_Specific_Category = rwRow.Item("Program_Specific_Category")
                    uPAD.Program_Category_Class = rwRow.Item("Program_Category_Class")
                    ' This is the last column read. Once this assignment completes, every
                    ' Program_Info field in uPAD has come from the current row.
                    uPAD.Program_System_Requirements = rwRow.Item("Program_System_Requirements")
                Catch ex As Exception
                    ' Any missing Program_Info column, including the release date parts, marks the
                    ' data as missing critical information.
                    psMessage = psMessage & "Program Information Incomplete/Error. "
                    uPAD.Missing_Critical_Information = True
                End Try

                ' File_Info has no optional columns. A missing table, an empty table and a missing
                ' size column all produce the same message, and all of them set
                ' Missing_Critical_Information.
                Try
                    rwRow = dsDataset.Tables("File_Info").Rows(0)
                    ' The three sizes are read as stored. None is derived from another, and they
                    ' are not compared with each other.
                    uPAD.File_Size_Bytes = rwRow.Item("File_Size_Bytes")
                    ' The sizes are read in the order bytes, K, MB. A row that has only
                    ' File_Size_Bytes updates that one field before the section fails.
                    uPAD.File_Size_K = rwRow.Item("File_Size_K")
                    uPAD.File_Size_MB = rwRow.Item("File_Size_MB")
                Catch ex As Exception
                    ' The text is the same whichever of the table, the row or the three columns
                    ' was missing, so psMessage alone does not tell which one failed.
                    psMessage = psMessage & "File Information Incomplete/Error. "
                    uPAD.Missing_Critical_Information = True
                End Try


                ' Expire_Info is not critical, and no outcome of this block changes
                ' Missing_Critical_Information. The four status columns read first are optional,
                ' each with its own default, while the date parts read after them are required.
                Try
                    ' If Expire_Info is absent or empty, the Catch below still runs. A data set
                    ' with no expiry section therefore ends with Has_Expire_Info "N" and the
                    ' 1/1/1900 date, not with fields from an earlier call.
                    rwRow = dsDataset.Tables("Expire_Info").Rows(0)
                    If rwRow.Table.Columns.Contains("Has_Expire_Info") Then
                        uPAD.Has_Expire_Info = rwRow.Item("Has_Expire_Info")

                    Else
                        ' A missing Has_Expire_Info column is treated as "N". The composition
                        ' below can still produce text in that case when other info, a count or a
                        ' year is present.
                        uPAD.Has_Expire_Info = "N"
                    End If
                    If rwRow.Table.Columns.Contains("Expire_Count") Then

                        uPAD.Expire_Count = rwRow.Item("Expire_Count")
                    Else
                        ' The empty default matters to the test below, because a non-empty count
                        ' alone is enough to compose expiry text even when Has_Expire_Info is "N".
                        uPAD.Expire_Count = ""
                    End If
                    If rwRow.Table.Columns.Contains("Expire_Based_On") Then
                        uPAD.Expire_Based_On = rwRow.Item("Expire_Based_On")
                    Else
                        ' An empty Expire_Based_On sends composition to the generic "days/uses"
                        ' wording below, the same branch as "Either/Or".
                        uPAD.Expire_Based_On = ""
                    End If
                    If rwRow.Table.Columns.Contains("Expire_Other_Info") Then
                        uPAD.Expire_Other_Info = rwRow.Item("Expire_Other_Info")
                    Else
                        ' The field keeps whatever spacing the column had. Only the copy placed
                        ' into Expire_Information is trimmed.
                        uPAD.Expire_Other_Info = ""
                    End If
                    ' Month, day and year are required here. If any of them is missing, the Catch
                    ' below replaces the expiry data, including a Has_Expire_Info already read.
                    uPAD.Expire_Month = rwRow.Item("Expire_Month")
                    uPAD.Expire_Day = rwRow.Item("Expire_Day")
                    uPAD.Expire_Year = rwRow.Item("Expire_Year")
                    ' Expire_Date is built before the composition test and does not depend on
                    ' Has_Expire_Info. It is set on every read that gets this far, whether or not
                    ' any expiry text is composed.
                    uPAD.Expire_Date = uPAD.Expire_Month & "/" & uPAD.Expire_Day & "/" & uPAD.Expire_Year
                    ' This is cleared before composing so that text from an earlier call cannot
                    ' carry into the sentences appended below. Composition then runs when
                    ' Has_Expire_Info is "Y", Expire_Other_Info is non-blank, Expire_Count is
                    ' non-empty or Expire_Year is non-empty.
                    uPAD.Expire_Information = ""


                    'Expire_Information
                    'Changes in February 2007
                    If uPAD.Has_Expire_Info = "Y" Or uPAD.Expire_Other_Info.Trim <> "" Or uPAD.Expire_Count <> "" Or uPAD.Expire_Year <> "" Then
                        ' When other info is present it always starts the composed text, and the
                        ' count and date sentences are appended after it. Text made only of spaces
                        ' counts as blank here, so it is neither copied nor able to start
                        ' composition on its own through the test above.
                        If uPAD.Expire_Other_Info.Trim <> "" Then
                            uPAD.Expire_Information = uPAD.Expire_Other_Info.Trim

                        End If
                        ' Both comparisons trim Expire_Based_On first, so " Either/Or " is treated
                        ' like "Either/Or". In the other branch the untrimmed field is inserted,
                        ' so any surrounding spaces in it appear in the sentence.
                        If uPAD.Expire_Based_On.Trim = "Either/Or" Or uPAD.Expire_Based_On.Trim = "" Then
                            ' Trim drops the leading space when no other info was set. With
                            ' Expire_Count "30" and Expire_Based_On blank or "Either/Or", the
                            ' result is "Expire after 30 days/uses."
                            uPAD.Expire_Information = Trim(uPAD.Expire_Information & " Expire after " & uPAD.Expire_Count & " days/uses.")
                        Else
                            ' Expire_Based_On is used verbatim as the unit. Other info "Trial
                            ' only.", count "30" and basis "Days" give "Trial only. Expire after
                            ' 30 Days."
                            uPAD.Expire_Information = Trim(uPAD.Expire_Information & " Expire after " & uPAD.Expire_Count & " " & uPAD.Expire_Based_On & ".")
                        End If

                        'Must watch for this when processing to web DB to checking when loading.
                        If uPAD.Expire_Year <> "" Then
                            ' This appends the M/D/Y string built above: month "12", day "31" and
                            ' year "2010" add " Expire on 12/31/2010.".
                            uPAD.Expire_Information = Trim(uPAD.Expire_Information & " Expire on " & uPAD.Expire_Date & ".")
                        End If
                    End If

                Catch ex As Exception
                    ' On failure this falls back to no expiry with a fixed 1/1/1900 date, so
                    ' Expire_Date is always set. Expire_Based_On and Expire_Other_Info are not
                    ' reset here and keep whatever they last held.
                    uPAD.Has_Expire_Info = "N"
                    ' The count and the three date parts are reset even when the failure was a
                    ' missing Expire_Year after the optional columns had been read. No partial
                    ' count or date from this row is kept.
                    uPAD.Expire_Count = ""
                    uPAD.Expire_Month = "1"
                    uPAD.Expire_Day = "1"
                    uPAD.Expire_Year = "1900"
                    uPAD.Expire_Date = uPAD.Expire_Month & "/" & uPAD.Expire_Day & "/" & uPAD.Expire_Year
                    ' Clearing the composed text keeps Expire_Information consistent with
                    ' Has_Expire_Info "N" and the fixed 1/1/1900 date set just above.
                    uPAD.Expire_Information = ""
                    psMessage = psMessage & "Expire Information Incomplete/Error. "
                End Try

                Try
                    rwRow = dsDataset.Tables("English").Rows(0)
                    ' English descriptions are critical. The Char_Desc fields are read as stored,
                    ' and their lengths are not checked here.
                    uPAD.Keywords = rwRow.Item("Keywords")
                    ' Keywords was read just above. When Char_Desc_45 is missing, Keywords holds
                    ' the new value while all five descriptions keep their earlier ones. When only
                    ' Char_Desc_2000 is missing, the other four descriptions have already been
                    ' updated.
                    uPAD.Char_Desc_45 = rwRow.Item("Char_Desc_45")
                    uPAD.Char_Desc_80 = rwRow.Item("Char_Desc_80")
                    uPAD.Char_Desc_250 = rwRow.Item("Char_Desc_250")
                    uPAD.Char_Desc_450 = rwRow.Item("Char_Desc_450")
                    uPAD.Char_Desc_2000 = rwRow.Item("Char_Desc_2000")
                Catch ex As Exception
                    ' English is the only language table read in this method. One Catch covers all
                    ' six columns, so the message names both keywords and descriptions.
                    psMessage = psMessage & "English Keyword/Description Incomplete/Error. "
                    uPAD.Missing_Critical_Information = True
                End Try

                Try
                    ' All five URL columns are required. An Application_URLs table with no rows
                    ' fails here before any URL is assigned, and all five URL fields keep their
                    ' values from before the call.
                    rwRow = dsDataset.Tables("Application_URLs").Rows(0)
                    uPAD.Application_Info_URL = rwRow.Item("Application_Info_URL")
                    uPAD.Application_Order_URL = rwRow.Item("Application_Order_URL")
                    uPAD.Application_Screenshot_URL = rwRow.Item("Application_Screenshot_URL")
                    uPAD.Application_Icon_URL = rwRow.Item("Application_Icon_URL")
                    uPAD.Application_XML_File_URL = rwRow.Item("Application_XML_File_URL")
                Catch ex As Exception
                    psMessage = psMessage & "Application URL Incomplete/Error. "
                    uPAD.Missing_Critical_Information = True
                End Try


                Try
                    rwRow = dsDataset.Tables("Download_URLs").Rows(0)
                    ' Primary_Download_URL is read unconditionally, so a missing one fails the
                    ' whole section as critical.
                    uPAD.Primary_Download_URL = rwRow.Item("Primary_Download_URL")
                    ' The secondary URL and the two additional URLs are optional and default to
                    ' empty strings. A Download_URLs row holding only Primary_Download_URL
                    ' completes the section without any message.
                    If rwRow.Table.Columns.Contains("Secondary_Download_URL") Then
                        uPAD.Secondary_Download_URL = rwRow.Item("Secondary_Download_URL")
                    Else
                        uPAD.Secondary_Download_URL = ""
                    End If
                    If rwRow.Table.Columns.Contains("Additional_Download_URL_1") Then
                        uPAD.Additional_Download_URL_1 = rwRow.Item("Additional_Download_URL_1")
                    Else
                        uPAD.Additional_Download_URL_1 = ""
                    End If
                    If rwRow.Table.Columns.Contains("Additional_Download_URL_2") Then
                        uPAD.Additional_Download_URL_2 = rwRow.Item("Additional_Download_URL_2")
                    Else
                        uPAD.Additional_Download_URL_2 = ""
                    End If
                Catch ex As Exception
                    ' Without this table, Primary_Download_URL keeps its earlier value, and so do
                    ' the optional URLs, because their defaults are applied only after the row has
                    ' been fetched.
                    psMessage = psMessage & "Download URL Incomplete/Error. "
                    uPAD.Missing_Critical_Information = True
                End Try

                Try
                    ' Both columns are guarded. This section can fail only when the table is
                    ' absent or has no rows, or when assigning a present value throws. After a
                    ' successful fetch, both permission fields are written, either from the row or
                    ' as empty strings.
                    rwRow = dsDataset.Tables("Permissions").Rows(0)
                    If rwRow.Table.Columns.Contains("Distribution_Permissions") Then
                        uPAD.Distribution_Permissions = rwRow.Item("Distribution_Permissions")
                    Else
                        uPAD.Distribution_Permissions = ""
                    End If
                    If rwRow.Table.Columns.Contains("EULA") Then
                        uPAD.EULA = rwRow.Item("EULA")
                    Else
                        uPAD.EULA = ""
                    End If
                Catch ex As Exception
                    ' Permission data is not critical: a failure only adds to the message.
                    psMessage = psMessage & "Permission Incomplete/Error. "
                End Try

                ' Without an Affiliates table, no provider field is touched and every Use_ flag
                ' keeps its previous value; only Has_Affiliate is set.
                If dsDataset.Tables.Contains("Affiliates") Then
                    ' Contains has just confirmed that the table exists. In practice the outer
                    ' Catch of this block is reached only when the Affiliates table has no rows.
                    Try
                        ' The outer Try covers only getting the row. Each provider below has its
                        ' own Try, so a provider whose columns are missing is blanked and disabled
                        ' without stopping the others.
                        rwRow = dsDataset.Tables("Affiliates").Rows(0)
                        'The Try and Catch add a section so that it can still read the XML even if something is missing.
                        'Change to use empty string if no entry in XML for second Download URL.  for fields that may be missing.

                        Try

                            ' Every provider block reads the same four columns under its own name
                            ' prefix: order page, vendor ID, product ID and maximum commission
                            ' rate, and all four are required. A provider whose columns are absent
                            ' from the Affiliates table fails its own block, so a table that lists
                            ' only some providers produces one error sentence for each provider
                            ' left out.
                            uPAD.Affiliates_Avangate_Order_Page = rwRow.Item("Affiliates_Avangate_Order_Page")
                            uPAD.Affiliates_Avangate_Vendor_ID = rwRow.Item("Affiliates_Avangate_Vendor_ID")
                            uPAD.Affiliates_Avangate_Product_ID = rwRow.Item("Affiliates_Avangate_Product_ID")
                            ' The test below reads Vendor_ID and Product_ID from the row again,
                            ' not from uPAD, and trims both. The provider is used only when both
                            ' are non-blank. Vendor "1001" with product "55" enables it, and
                            ' vendor "1001" with product "   " disables it. The order page and the
                            ' commission rate play no part in the decision.
                            uPAD.Affiliates_Avangate_Maximum_Commission_Rate = rwRow.Item("Affiliates_Avangate_Maximum_Commission_Rate")
                            'Changed June 14, 2006
                            If CStr(rwRow.Item("Affiliates_Avangate_Vendor_ID")).Trim = "" Or CStr(rwRow.Item("Affiliates_Avangate_Product_ID")).Trim = "" Then
                                uPAD.Use_Avangate = False
                            Else
                                uPAD.Use_Avangate = True
                            End If
                        Catch ex As Exception
                            ' Any failure blanks all four fields of this provider, including those
                            ' already read, and disables it. The providers after it are still
                            ' read.
                            uPAD.Affiliates_Avangate_Order_Page = ""
                            uPAD.Affiliates_Avangate_Vendor_ID = ""
                            uPAD.Affiliates_Avangate_Product_ID = ""
                            uPAD.Affiliates_Avangate_Maximum_Commission_Rate = ""
                            psMessage = psMessage & "Affiliates Avangate Error. "
                            uPAD.Use_Avangate = False
                        End Try

                        Try


                            ' The pattern and the rule are the same as in the block above. The
                            ' Use_ flag is set on both branches, so a provider enabled by an
                            ' earlier data set is switched off when this row has blank IDs, even
                            ' though its columns exist.
                            uPAD.Affiliates_BMTMicro_Order_Page = rwRow.Item("Affiliates_BMTMicro_Order_Page")
                            uPAD.Affiliates_BMTMicro_Vendor_ID = rwRow.Item("Affiliates_BMTMicro_Vendor_ID")
                            uPAD.Affiliates_BMTMicro_Product_ID = rwRow.Item("Affiliates_BMTMicro_Product_ID")
                            uPAD.Affiliates_BMTMicro_Maximum_Commission_Rate = rwRow.Item("Affiliates_BMTMicro_Maximum_Commission_Rate")
                            If CStr(rwRow.Item("Affiliates_BMTMicro_Vendor_ID")).Trim = "" Or CStr(rwRow.Item("Affiliates_BMTMicro_Product_ID")).Trim = "" Then
                                uPAD.Use_BMTMicro = False
                            Else
                                uPAD.Use_BMTMicro = True
                            End If
                        Catch ex As Exception
                            uPAD.Affiliates_BMTMicro_Order_Page = ""
                            uPAD.Affiliates_BMTMicro_Vendor_ID = ""
                            uPAD.Affiliates_BMTMicro_Product_ID = ""
                            uPAD.Affiliates_BMTMicro_Maximum_Commission_Rate = ""
                            psMessage = psMessage & "Affiliates BMTMicro Error. "
                            uPAD.Use_BMTMicro = False
                        End Try

                        Try

                            ' A blank order page does not disable the provider. With order page
                            ' "", vendor "12" and product "7", all four fields are stored and
                            ' Use_Cleverbridge becomes True.
                            uPAD.Affiliates_Cleverbridge_Order_Page = rwRow.Item("Affiliates_Cleverbridge_Order_Page")
                            uPAD.Affiliates_Cleverbridge_Vendor_ID = rwRow.Item("Affiliates_Cleverbridge_Vendor_ID")
                            uPAD.Affiliates_Cleverbridge_Product_ID = rwRow.Item("Affiliates_Cleverbridge_Product_ID")
                            uPAD.Affiliates_Cleverbridge_Maximum_Commission_Rate = rwRow.Item("Affiliates_Cleverbridge_Maximum_Commission_Rate")
                            If CStr(rwRow.Item("Affiliates_Cleverbridge_Vendor_ID")).Trim = "" Or CStr(rwRow.Item("Affiliates_Cleverbridge_Product_ID")).Trim = "" Then
                                uPAD.Use_Cleverbridge = False
                            Else
                                uPAD.Use_Cleverbridge = True
                            End If
                        Catch ex As Exception
                            uPAD.Affiliates_Cleverbridge_Order_Page = ""
                            uPAD.Affiliates_Cleverbridge_Vendor_ID = ""
                            uPAD.Affiliates_Cleverbridge_Product_ID = ""
                            uPAD.Affiliates_Cleverbridge_Maximum_Commission_Rate = ""
                            psMessage = psMessage & "Affiliates Cleverbridge Error. "
                            uPAD.Use_Cleverbridge = False
                        End Try

                        Try

                            ' Providers are tried in this fixed order, which fixes the order of
                            ' their messages. With both clixGalore and Kagi columns missing,
                            ' psMessage gets "Affiliates clixGalore Error. " before "Affiliates
                            ' Kagi Error. ".
                            uPAD.Affiliates_clixGalore_Order_Page = rwRow.Item("Affiliates_clixGalore_Order_Page")
                            uPAD.Affiliates_clixGalore_Vendor_ID = rwRow.Item("Affiliates_clixGalore_Vendor_ID")
                            uPAD.Affiliates_clixGalore_Product_ID = rwRow.Item("Affiliates_clixGalore_Product_ID")
                            uPAD.Affiliates_clixGalore_Maximum_Commission_Rate = rwRow.Item("Affiliates_clixGalore_Maximum_Commission_Rate")
                            If CStr(rwRow.Item("Affiliates_clixGalore_Vendor_ID")).Trim = "" Or CStr(rwRow.Item("Affiliates_clixGalore_Product_ID")).Trim = "" Then
                                uPAD.Use_clixGalore = False
                            Else
                                uPAD.Use_clixGalore = True
                            End If
                        Catch ex As Exception
                            uPAD.Affiliates_clixGalore_Order_Page = ""
                            uPAD.Affiliates_clixGalore_Vendor_ID = ""
                            uPAD.Affiliates_clixGalore_Product_ID = ""
                            uPAD.Affiliates_clixGalore_Maximum_Commission_Rate = ""
                            psMessage = psMessage & "Affiliates clixGalore Error. "
                            uPAD.Use_clixGalore = False
                        End Try

                        Try

                            ' The commission rate is stored as read. It is not compared with
                            ' anything here and does not affect Use_CommissionJunction, so a rate
                            ' of "0" with non-blank IDs still enables the provider.
                            uPAD.Affiliates_CommissionJunction_Order_Page = rwRow.Item("Affiliates_CommissionJunction_Order_Page")
                            uPAD.Affiliates_CommissionJunction_Vendor_ID = rwRow.Item("Affiliates_CommissionJunction_Vendor_ID")
                            uPAD.Affiliates_CommissionJunction_Product_ID = rwRow.Item("Affiliates_CommissionJunction_Product_ID")
                            uPAD.Affiliates_CommissionJunction_Maximum_Commission_Rate = rwRow.Item("Affiliates_CommissionJunction_Maximum_Commission_Rate")
                            If CStr(rwRow.Item("Affiliates_CommissionJunction_Vendor_ID")).Trim = "" Or CStr(rwRow.Item("Affiliates_CommissionJunction_Product_ID")).Trim = "" Then
                                uPAD.Use_CommissionJunction = False
                            Else
                                uPAD.Use_CommissionJunction = True
                            End If

                        Catch ex As Exception
                            uPAD.Affiliates_CommissionJunction_Order_Page = ""
                            uPAD.Affiliates_CommissionJunction_Vendor_ID = ""
                            uPAD.Affiliates_CommissionJunction_Product_ID = ""
                            uPAD.Affiliates_CommissionJunction_Maximum_Commission_Rate = ""
                            psMessage = psMessage & "Affiliates CommissionJunction Error. "
                            uPAD.Use_CommissionJunction = False
                        End Try

                        Try

                            ' Vendor ID "  A1 " counts as non-blank because only the trimmed value
                            ' is tested, yet the stored field keeps the untrimmed text with its
                            ' spaces.
                            uPAD.Affiliates_DigiBuy_Order_Page = rwRow.Item("Affiliates_DigiBuy_Order_Page")
                            uPAD.Affiliates_DigiBuy_Vendor_ID = rwRow.Item("Affiliates_DigiBuy_Vendor_ID")
                            uPAD.Affiliates_DigiBuy_Product_ID = rwRow.Item("Affiliates_DigiBuy_Product_ID")
                            uPAD.Affiliates_DigiBuy_Maximum_Commission_Rate = rwRow.Item("Affiliates_DigiBuy_Maximum_Commission_Rate")
                            If CStr(rwRow.Item("Affiliates_DigiBuy_Vendor_ID")).Trim = "" Or CStr(rwRow.Item("Affiliates_DigiBuy_Product_ID")).Trim = "" Then
                                uPAD.Use_DigiBuy = False
                            Else
                                uPAD.Use_DigiBuy = True
                            End If
                        Catch ex As Exception
                            uPAD.Affiliates_DigiBuy_Order_Page = ""
                            uPAD.Affiliates_DigiBuy_Vendor_ID = ""
                            uPAD.Affiliates_DigiBuy_Product_ID = ""
                            uPAD.Affiliates_DigiBuy_Maximum_Commission_Rate = ""
                            psMessage = psMessage & "Affiliates DigiBuy Error. "
                            uPAD.Use_DigiBuy = False
                        End Try

                        Try

                            ' Each provider block runs whether or not the one before it failed. A
                            ' DigiBuy failure above does not stop DigitalCandle from being read
                            ' from the same rwRow.
                            uPAD.Affiliates_DigitalCandle_Order_Page = rwRow.Item("Affiliates_DigitalCandle_Order_Page")
                            uPAD.Affiliates_DigitalCandle_Vendor_ID = rwRow.Item("Affiliates_DigitalCandle_Vendor_ID")
                            uPAD.Affiliates_DigitalCandle_Product_ID = rwRow.Item("Affiliates_DigitalCandle_Product_ID")
                            uPAD.Affiliates_DigitalCandle_Maximum_Commission_Rate = rwRow.Item("Affiliates_DigitalCandle_Maximum_Commission_Rate")
                            If CStr(rwRow.Item("Affiliates_DigitalCandle_Vendor_ID")).Trim = "" Or CStr(rwRow.Item("Affiliates_DigitalCandle_Product_ID")).Trim = "" Then
                                uPAD.Use_DigitalCandle = False
                            Else
                                uPAD.Use_DigitalCandle = True
                            End If
                        Catch ex As Exception
                            uPAD.Affiliates_DigitalCandle_Order_Page = ""
                            uPAD.Affiliates_DigitalCandle_Vendor_ID = ""
                            uPAD.Affiliates_DigitalCandle_Product_ID = ""
                            uPAD.Affiliates_DigitalCandle_Maximum_Commission_Rate = ""
                            psMessage = psMessage & "Affiliates DigitalCandle Error. "
                            uPAD.Use_DigitalCandle = False
                        End Try

                        Try

                            ' Vendor ID "" with product "900" leaves Use_Emetrix False, yet "900"
                            ' is still stored in Affiliates_Emetrix_Product_ID. A disabled
                            ' provider can therefore carry non-empty fields.
                            uPAD.Affiliates_Emetrix_Order_Page = rwRow.Item("Affiliates_Emetrix_Order_Page")
                            uPAD.Affiliates_Emetrix_Vendor_ID = rwRow.Item("Affiliates_Emetrix_Vendor_ID")
                            uPAD.Affiliates_Emetrix_Product_ID = rwRow.Item("Affiliates_Emetrix_Product_ID")
                            uPAD.Affiliates_Emetrix_Maximum_Commission_Rate = rwRow.Item("Affiliates_Emetrix_Maximum_Commission_Rate")
                            If CStr(rwRow.Item("Affiliates_Emetrix_Vendor_ID")).Trim = "" Or CStr(rwRow.Item("Affiliates_Emetrix_Product_ID")).Trim = "" Then
                                uPAD.Use_Emetrix = False
                            Else
                                uPAD.Use_Emetrix = True
                            End If
                        Catch ex As Exception
                            uPAD.Affiliates_Emetrix_Order_Page = ""
                            uPAD.Affiliates_Emetrix_Vendor_ID = ""
                            uPAD.Affiliates_Emetrix_Product_ID = ""
                            uPAD.Affiliates_Emetrix_Maximum_Commission_Rate = ""
                            psMessage = psMessage & "Affiliates Emetrix Error. "
                            uPAD.Use_Emetrix = False
                        End Try

                        Try

                            ' Only the first row of the Affiliates table is ever read, so
                            ' eSellerate IDs given in a second row are ignored.
                            uPAD.Affiliates_eSellerate_Order_Page = rwRow.Item("Affiliates_eSellerate_Order_Page")
                            uPAD.Affiliates_eSellerate_Vendor_ID = rwRow.Item("Affiliates_eSellerate_Vendor_ID")
                            uPAD.Affiliates_eSellerate_Product_ID = rwRow.Item("Affiliates_eSellerate_Product_ID")
                            uPAD.Affiliates_eSellerate_Maximum_Commission_Rate = rwRow.Item("Affiliates_eSellerate_Maximum_Commission_Rate")
                            If CStr(rwRow.Item("Affiliates_eSellerate_Vendor_ID")).Trim = "" Or CStr(rwRow.Item("Affiliates_eSellerate_Product_ID")).Trim = "" Then
                                uPAD.Use_eSellerate = False
                            Else
                                uPAD.Use_eSellerate = True
                            End If
                        Catch ex As Exception
                            uPAD.Affiliates_eSellerate_Order_Page = ""
                            uPAD.Affiliates_eSellerate_Vendor_ID = ""
                            uPAD.Affiliates_eSellerate_Product_ID = ""
                            uPAD.Affiliates_eSellerate_Maximum_Commission_Rate = ""
                            psMessage = psMessage & "Affiliates eSellerate Error. "
                            uPAD.Use_eSellerate = False
                        End Try

                        Try

                            ' A table missing only Affiliates_Kagi_Maximum_Commission_Rate fails
                            ' at the fourth read. The first three fields are set briefly, then
                            ' blanked by the Catch, and Use_Kagi ends False even if both IDs were
                            ' valid.
                            uPAD.Affiliates_Kagi_Order_Page = rwRow.Item("Affiliates_Kagi_Order_Page")
                            uPAD.Affiliates_Kagi_Vendor_ID = rwRow.Item("Affiliates_Kagi_Vendor_ID")
                            uPAD.Affiliates_Kagi_Product_ID = rwRow.Item("Affiliates_Kagi_Product_ID")
                            uPAD.Affiliates_Kagi_Maximum_Commission_Rate = rwRow.Item("Affiliates_Kagi_Maximum_Commission_Rate")
                            If CStr(rwRow.Item("Affiliates_Kagi_Vendor_ID")).Trim = "" Or CStr(rwRow.Item("Affiliates_Kagi_Product_ID")).Trim = "" Then
                                uPAD.Use_Kagi = False
                            Else
                                uPAD.Use_Kagi = True
                            End If
                        Catch ex As Exception
                            uPAD.Affiliates_Kagi_Order_Page = ""
                            uPAD.Affiliates_Kagi_Vendor_ID = ""
                            uPAD.Affiliates_Kagi_Product_ID = ""
                            uPAD.Affiliates_Kagi_Maximum_Commission_Rate = ""
                            psMessage = psMessage & "Affiliates Kagi Error. "
                            uPAD.Use_Kagi = False
                        End Try

                        Try

                            ' Any non-blank text counts as an ID here. Vendor "LS9" with product
                            ' "0" enables LinkShare, because "0" is tested as text and not as a
                            ' number.
                            uPAD.Affiliates_LinkShare_Order_Page = rwRow.Item("Affiliates_LinkShare_Order_Page")
                            uPAD.Affiliates_LinkShare_Vendor_ID = rwRow.Item("Affiliates_LinkShare_Vendor_ID")
                            uPAD.Affiliates_LinkShare_Product_ID = rwRow.Item("Affiliates_LinkShare_Product_ID")
                            uPAD.Affiliates_LinkShare_Maximum_Commission_Rate = rwRow.Item("Affiliates_LinkShare_Maximum_Commission_Rate")
                            If CStr(rwRow.Item("Affiliates_LinkShare_Vendor_ID")).Trim = "" Or CStr(rwRow.Item("Affiliates_LinkShare_Product_ID")).Trim = "" Then
                                uPAD.Use_LinkShare = False
                            Else
                                uPAD.Use_LinkShare = True
                            End If
                        Catch ex As Exception
                            uPAD.Affiliates_LinkShare_Order_Page = ""
                            uPAD.Affiliates_LinkShare_Vendor_ID = ""
                            uPAD.Affiliates_LinkShare_Product_ID = ""
                            uPAD.Affiliates_LinkShare_Maximum_Commission_Rate = ""
                            psMessage = psMessage & "Affiliates LinkShare Error. "
                            uPAD.Use_LinkShare = False
                        End Try

                        Try

                            ' Provider messages are appended after any section messages collected
                            ' earlier in the call, for example "Download URL Incomplete/Error.
                            ' Affiliates NorthStarSol Error. ".
                            uPAD.Affiliates_NorthStarSol_Order_Page = rwRow.Item("Affiliates_NorthStarSol_Order_Page")
                            uPAD.Affiliates_NorthStarSol_Vendor_ID = rwRow.Item("Affiliates_NorthStarSol_Vendor_ID")
                            uPAD.Affiliates_NorthStarSol_Product_ID = rwRow.Item("Affiliates_NorthStarSol_Product_ID")
                            uPAD.Affiliates_NorthStarSol_Maximum_Commission_Rate = rwRow.Item("Affiliates_NorthStarSol_Maximum_Commission_Rate")
                            If CStr(rwRow.Item("Affiliates_NorthStarSol_Vendor_ID")).Trim = "" Or CStr(rwRow.Item("Affiliates_NorthStarSol_Product_ID")).Trim = "" Then
                                uPAD.Use_NorthStarSol = False
                            Else
                                uPAD.Use_NorthStarSol = True
                            End If
                        Catch ex As Exception
                            uPAD.Affiliates_NorthStarSol_Order_Page = ""
                            uPAD.Affiliates_NorthStarSol_Vendor_ID = ""
                            uPAD.Affiliates_NorthStarSol_Product_ID = ""
                            uPAD.Affiliates_NorthStarSol_Maximum_Commission_Rate = ""
                            psMessage = psMessage & "Affiliates NorthStarSol Error. "
                            uPAD.Use_NorthStarSol = False
                        End Try

                        Try

                            ' No provider block touches Missing_Critical_Information, so affiliate
                            ' failures never mark the data critical.
                            uPAD.Affiliates_OneNetworkDirect_Order_Page = rwRow.Item("Affiliates_OneNetworkDirect_Order_Page")
                            uPAD.Affiliates_OneNetworkDirect_Vendor_ID = rwRow.Item("Affiliates_OneNetworkDirect_Vendor_ID")
                            uPAD.Affiliates_OneNetworkDirect_Product_ID = rwRow.Item("Affiliates_OneNetworkDirect_Product_ID")
                            uPAD.Affiliates_OneNetworkDirect_Maximum_Commission_Rate = rwRow.Item("Affiliates_OneNetworkDirect_Maximum_Commission_Rate")
                            If CStr(rwRow.Item("Affiliates_OneNetworkDirect_Vendor_ID")).Trim = "" Or CStr(rwRow.Item("Affiliates_OneNetworkDirect_Product_ID")).Trim = "" Then
                                uPAD.Use_OneNetworkDirect = False
                            Else
                                uPAD.Use_OneNetworkDirect = True
                            End If
                        Catch ex As Exception
                            uPAD.Affiliates_OneNetworkDirect_Order_Page = ""
                            uPAD.Affiliates_OneNetworkDirect_Vendor_ID = ""
                            uPAD.Affiliates_OneNetworkDirect_Product_ID = ""
                            uPAD.Affiliates_OneNetworkDirect_Maximum_Commission_Rate = ""
                            psMessage = psMessage & "Affiliates OneNetworkDirect Error. "
                            uPAD.Use_OneNetworkDirect = False
                        End Try

                        Try

                            ' Provider results do not depend on the sections above. Use_Order1 can
                            ' be True even when Missing_Critical_Information was set, for instance
                            ' by a missing Program_Info column.
                            uPAD.Affiliates_Order1_Order_Page = rwRow.Item("Affiliates_Order1_Order_Page")
                            uPAD.Affiliates_Order1_Vendor_ID = rwRow.Item("Affiliates_Order1_Vendor_ID")
                            uPAD.Affiliates_Order1_Product_ID = rwRow.Item("Affiliates_Order1_Product_ID")
                            uPAD.Affiliates_Order1_Maximum_Commission_Rate = rwRow.Item("Affiliates_Order1_Maximum_Commission_Rate")
                            If CStr(rwRow.Item("Affiliates_Order1_Vendor_ID")).Trim = "" Or CStr(rwRow.Item("Affiliates_Order1_Product_ID")).Trim = "" Then
                                uPAD.Use_Order1 = False
                            Else
                                uPAD.Use_Order1 = True
                            End If
                        Catch ex As Exception
                            uPAD.Affiliates_Order1_Order_Page = ""
                            uPAD.Affiliates_Order1_Vendor_ID = ""
                            uPAD.Affiliates_Order1_Product_ID = ""
                            uPAD.Affiliates_Order1_Maximum_Commission_Rate = ""
                            psMessage = psMessage & "Affiliates Order1 Error. "
                            uPAD.Use_Order1 = False
                        End Try


                        Try

                            ' String.Trim removes all white-space characters, not just spaces. A
                            ' vendor ID made only of tabs therefore counts as blank and leaves
                            ' Use_Osolis False.
                            uPAD.Affiliates_Osolis_Order_Page = rwRow.Item("Affiliates_Osolis_Order_Page")
                            uPAD.Affiliates_Osolis_Vendor_ID = rwRow.Item("Affiliates_Osolis_Vendor_ID")
                            uPAD.Affiliates_Osolis_Product_ID = rwRow.Item("Affiliates_Osolis_Product_ID")
                            uPAD.Affiliates_Osolis_Maximum_Commission_Rate = rwRow.Item("Affiliates_Osolis_Maximum_Commission_Rate")
                            If CStr(rwRow.Item("Affiliates_Osolis_Vendor_ID")).Trim = "" Or CStr(rwRow.Item("Affiliates_Osolis_Product_ID")).Trim = "" Then
                                uPAD.Use_Osolis = False
                            Else
                                uPAD.Use_Osolis = True
                            End If

                        Catch ex As Exception
                            uPAD.Affiliates_Osolis_Order_Page = ""
                            uPAD.Affiliates_Osolis_Vendor_ID = ""
                            uPAD.Affiliates_Osolis_Product_ID = ""
                            uPAD.Affiliates_Osolis_Maximum_Commission_Rate = ""
                            psMessage = psMessage & "Affiliates Osolis Error. "
                            uPAD.Use_Osolis = False
                        End Try

                        Try
                            ' With all four columns present and IDs "P1" and "P2", all four Plimus
                            ' fields are stored, Use_Plimus becomes True and no message is added.
                            uPAD.Affiliates_Plimus_Order_Page = rwRow.Item("Affiliates_Plimus_Order_Page")
                            uPAD.Affiliates_Plimus_Vendor_ID = rwRow.Item("Affiliates_Plimus_Vendor_ID")
                            uPAD.Affiliates_Plimus_Product_ID = rwRow.Item("Affiliates_Plimus_Product_ID")
                            uPAD.Affiliates_Plimus_Maximum_Commission_Rate = rwRow.Item("Affiliates_Plimus_Maximum_Commission_Rate")
                            If CStr(rwRow.Item("Affiliates_Plimus_Vendor_ID")).Trim = "" Or CStr(rwRow.Item("Affiliates_Plimus_Product_ID")).Trim = "" Then
                                uPAD.Use_Plimus = False
                            Else
                                uPAD.Use_Plimus = True
                            End If
                        Catch ex As Exception
                            uPAD.Affiliates_Plimus_Order_Page = ""
                            uPAD.Affiliates_Plimus_Vendor_ID = ""
                            uPAD.Affiliates_Plimus_Product_ID = ""
                            uPAD.Affiliates_Plimus_Maximum_Commission_Rate = ""
                            psMessage = psMessage & "Affiliates Plimus Error. "
                            uPAD.Use_Plimus = False
                        End Try

                        Try

                            ' Regnet and Regnow below use separate column prefixes and separate
                            ' flags, and neither block reads the other's columns.
                            uPAD.Affiliates_Regnet_Order_Page = rwRow.Item("Affiliates_Regnet_Order_Page")
                            uPAD.Affiliates_Regnet_Vendor_ID = rwRow.Item("Affiliates_Regnet_Vendor_ID")
                            uPAD.Affiliates_Regnet_Product_ID = rwRow.Item("Affiliates_Regnet_Product_ID")
                            uPAD.Affiliates_Regnet_Maximum_Commission_Rate = rwRow.Item("Affiliates_Regnet_Maximum_Commission_Rate")
                            If CStr(rwRow.Item("Affiliates_Regnet_Vendor_ID")).Trim = "" Or CStr(rwRow.Item("Affiliates_Regnet_Product_ID")).Trim = "" Then
                                uPAD.Use_Regnet = False
                            Else
                                uPAD.Use_Regnet = True
                            End If
                        Catch ex As Exception
                            uPAD.Affiliates_Regnet_Order_Page = ""
                            uPAD.Affiliates_Regnet_Vendor_ID = ""
                            uPAD.Affiliates_Regnet_Product_ID = ""
                            uPAD.Affiliates_Regnet_Maximum_Commission_Rate = ""
                            psMessage = psMessage & "Affiliates Regnet Error. "
                            uPAD.Use_Regnet = False
                        End Try

                        Try

                            uPAD.Affiliates_Regnow_Order_Page = rwRow.Item("Affiliates_Regnow_Order_Page")
                            uPAD.Affiliates_Regnow_Vendor_ID = rwRow.Item("Affiliates_Regnow_Vendor_ID")
                            uPAD.Affiliates_Regnow_Product_ID = rwRow.Item("Affiliates_Regnow_Product_ID")
                            uPAD.Affiliates_Regnow_Maximum_Commission_Rate = rwRow.Item("Affiliates_Regnow_Maximum_Commission_Rate")
                            If CStr(rwRow.Item("Affiliates_Regnow_Vendor_ID")).Trim = "" Or CStr(rwRow.Item("Affiliates_Regnow_Product_ID")).Trim = "" Then
                                uPAD.Use_Regnow = False
                            Else
                                uPAD.Use_Regnow = True
                            End If
                        Catch ex As Exception
                            uPAD.Affiliates_Regnow_Order_Page = ""
                            uPAD.Affiliates_Regnow_Vendor_ID = ""
                            uPAD.Affiliates_Regnow_Product_ID = ""
                            uPAD.Affiliates_Regnow_Maximum_Commission_Rate = ""
                            psMessage = psMessage & "Affiliates Regnow Error. "
                            uPAD.Use_Regnow = False
                        End Try

                        Try

                            uPAD.Affiliates_Regsoft_Order_Page = rwRow.Item("Affiliates_Regsoft_Order_Page")
                            uPAD.Affiliates_Regsoft_Vendor_ID = rwRow.Item("Affiliates_Regsoft_Vendor_ID")
                            uPAD.Affiliates_Regsoft_Product_ID = rwRow.Item("Affiliates_Regsoft_Product_ID")
                            uPAD.Affiliates_Regsoft_Maximum_Commission_Rate = rwRow.Item("Affiliates_Regsoft_Maximum_Commission_Rate")
                            If CStr(rwRow.Item("Affiliates_Regsoft_Vendor_ID")).Trim = "" Or CStr(rwRow.Item("Affiliates_Regsoft_Product_ID")).Trim = "" Then
                                uPAD.Use_Regsoft = False
                            Else
                                uPAD.Use_Regsoft = True
                            End If
                        Catch ex As Exception
                            uPAD.Affiliates_Regsoft_Order_Page = ""
                            uPAD.Affiliates_Regsoft_Vendor_ID = ""
                            uPAD.Affiliates_Regsoft_Product_ID = ""
                            uPAD.Affiliates_Regsoft_Maximum_Commission_Rate = ""
                            psMessage = psMessage & "Affiliates Regsoft Error. "
                            uPAD.Use_Regsoft = False
                        End Try

                        Try
                            uPAD.Affiliates_ShareIt_Order_Page = rwRow.Item("Affiliates_ShareIt_Order_Page")
                            uPAD.Affiliates_ShareIt_Vendor_ID = rwRow.Item("Affiliates_ShareIt_Vendor_ID")
                            uPAD.Affiliates_ShareIt_Product_ID = rwRow.Item("Affiliates_ShareIt_Product_ID")
                            uPAD.Affiliates_ShareIt_Maximum_Commission_Rate = rwRow.Item("Affiliates_ShareIt_Maximum_Commission_Rate")
                            If CStr(rwRow.Item("Affiliates_ShareIt_Vendor_ID")).Trim = "" Or CStr(rwRow.Item("Affiliates_ShareIt_Product_ID")).Trim = "" Then
                                uPAD.Use_ShareIt = False
                            Else
                                uPAD.Use_ShareIt = True
                            End If
                        Catch ex As Exception
                            uPAD.Affiliates_ShareIt_Order_Page = ""
                            uPAD.Affiliates_ShareIt_Vendor_ID = ""
                            uPAD.Affiliates_ShareIt_Product_ID = ""
                            uPAD.Affiliates_ShareIt_Maximum_Commission_Rate = ""
                            psMessage = psMessage & "Affiliates ShareIt Error. "
                            uPAD.Use_ShareIt = False
                        End Try

                        Try

                            uPAD.Affiliates_Shareasale_Order_Page = rwRow.Item("Affiliates_Shareasale_Order_Page")
                            uPAD.Affiliates_Shareasale_Vendor_ID = rwRow.Item("Affiliates_Shareasale_Vendor_ID")
                            uPAD.Affiliates_Shareasale_Product_ID = rwRow.Item("Affiliates_Shareasale_Product_ID")
                            uPAD.Affiliates_Shareasale_Maximum_Commission_Rate = rwRow.Item("Affiliates_Shareasale_Maximum_Commission_Rate")
                            If CStr(rwRow.Item("Affiliates_Shareasale_Vendor_ID")).Trim = "" Or CStr(rwRow.Item("Affiliates_Shareasale_Product_ID")).Trim = "" Then
                                uPAD.Use_Shareasale = False
                            Else
                                uPAD.Use_Shareasale = True
                            End If
                        Catch ex As Exception
                            uPAD.Affiliates_Shareasale_Order_Page = ""
                            uPAD.Affiliates_Shareasale_Vendor_ID = ""
                            uPAD.Affiliates_Shareasale_Product_ID = ""
                            uPAD.Affiliates_Shareasale_Maximum_Commission_Rate = ""
                            psMessage = psMessage & "Affiliates Shareasale Error. "
                            uPAD.Use_Shareasale = False
                        End Try

                        Try
                            uPAD.Affiliates_SWReg_Order_Page = rwRow.Item("Affiliates_SWReg_Order_Page")
                            uPAD.Affiliates_SWReg_Vendor_ID = rwRow.Item("Affiliates_SWReg_Vendor_ID")
                            uPAD.Affiliates_SWReg_Product_ID = rwRow.Item("Affiliates_SWReg_Product_ID")
                            uPAD.Affiliates_SWReg_Maximum_Commission_Rate = rwRow.Item("Affiliates_SWReg_Maximum_Commission_Rate")
                            If CStr(rwRow.Item("Affiliates_SWReg_Vendor_ID")).Trim = "" Or CStr(rwRow.Item("Affiliates_SWReg_Product_ID")).Trim = "" Then
                                uPAD.Use_SWReg = False
                            Else
                                uPAD.Use_SWReg = True
                            End If
                        Catch ex As Exception
                            uPAD.Affiliates_SWReg_Order_Page = ""
                            uPAD.Affiliates_SWReg_Vendor_ID = ""
                            uPAD.Affiliates_SWReg_Product_ID = ""
                            uPAD.Affiliates_SWReg_Maximum_Commission_Rate = ""
                            psMessage = psMessage & "Affiliates SWReg Error. "
                            uPAD.Use_SWReg = False
                        End Try

                        Try
                            ' VFree is the last provider. Once this block ends, with or without an
                            ' error, control reaches the Has_Affiliate assignment.
                            uPAD.Affiliates_VFree_Order_Page = rwRow.Item("Affiliates_VFree_Order_Page")
                            uPAD.Affiliates_VFree_Vendor_ID = rwRow.Item("Affiliates_VFree_Vendor_ID")
                            uPAD.Affiliates_VFree_Product_ID = rwRow.Item("Affiliates_VFree_Product_ID")
                            uPAD.Affiliates_VFree_Maximum_Commission_Rate = rwRow.Item("Affiliates_VFree_Maximum_Commission_Rate")
                            If CStr(rwRow.Item("Affiliates_VFree_Vendor_ID")).Trim = "" Or CStr(rwRow.Item("Affiliates_VFree_Product_ID")).Trim = "" Then
                                uPAD.Use_VFree = False
                            Else
                                uPAD.Use_VFree = True
                            End If
                        Catch ex As Exception
                            uPAD.Affiliates_VFree_Order_Page = ""
                            uPAD.Affiliates_VFree_Vendor_ID = ""
                            uPAD.Affiliates_VFree_Product_ID = ""
                            uPAD.Affiliates_VFree_Maximum_Commission_Rate = ""
                            psMessage = psMessage & "Affiliates VFree Error. "
                            uPAD.Use_VFree = False
                        End Try

                        ' This is set once the Affiliates row has been read, whatever happened to
                        ' the individual providers, so it can be True while every Use_ flag is
                        ' False.
                        uPAD.Has_Affiliate = True
                    Catch ex As Exception
                        ' This is reached when the Affiliates row cannot be read. Provider fields
                        ' and Use_ flags are then left as they were before the call.
                        uPAD.Has_Affiliate = False
                        ' When this sentence appears, the row was never fetched and no provider
                        ' block ran, so psMessage then holds no provider sentences from this call.
                        psMessage = psMessage & "Affiliates Data Incomplete/Error. "
                    End Try
                Else
                    ' Has_Affiliate is written on every path. A missing Affiliates table therefore
                    ' clears a True left by an earlier call, even though the provider fields and
                    ' Use_ flags are not touched.
                    uPAD.Has_Affiliate = False
                End If

                ' Only the presence of the table is recorded; its contents are not read.
                If dsDataset.Tables.Contains("PADRING") Then
                    ' This flag and Has_PADMap below are written on every call, True or False, so
                    ' a table present only in an earlier data set does not leave them set.
                    uPAD.Has_PADRing = True
                Else
                    uPAD.Has_PADRing = False
                End If

                ' As with PADRING, only the presence of the table is recorded.
                If dsDataset.Tables.Contains("PADmap") Then
                    uPAD.Has_PADMap = True
                Else
                    uPAD.Has_PADMap = False
                End If

                If dsDataset.Tables.Contains("ASP") Then
                    ' This block has no Try of its own. An ASP table with no rows makes Rows(0)
                    ' throw into the outer Catch, which skips pbSuccess = True even though every
                    ' earlier section was read.
                    rwRow = dsDataset.Tables("ASP").Rows(0)
                    ' ASP_FORM and ASP_Member default to "N" when their columns are absent, the
                    ' same as the defaults used when there is no ASP table. A caller sees the same
                    ' values for a missing table and for a table that lacks these columns.
                    If rwRow.Table.Columns.Contains("ASP_FORM") Then
                        uPAD.ASP_FORM = rwRow.Item("ASP_FORM")
                    Else
                        uPAD.ASP_FORM = "N"
                    End If
                    If rwRow.Table.Columns.Contains("ASP_Member") Then
                        uPAD.ASP_Member = rwRow.Item("ASP_Member")
                    Else
                        uPAD.ASP_Member = "N"
                    End If
                    ' The member number defaults to an empty string, not "N", both here and when
                    ' there is no ASP table at all.
                    If rwRow.Table.Columns.Contains("ASP_Member_Number") Then
                        uPAD.ASP_Member_Number = rwRow.Item("ASP_Member_Number")
                    Else
                        uPAD.ASP_Member_Number = ""
                    End If
                Else
                    ' Without an ASP table, the membership values default to "N", "N" and a blank
                    ' member number.
                    uPAD.ASP_FORM = "N"
                    uPAD.ASP_Member = "N"
                    uPAD.ASP_Member_Number = ""
                End If

                ' Reaching this line only means no exception escaped the section blocks. Sections
                ' caught by their own Try still leave their text in psMessage and may set
                ' Missing_Critical_Information, so callers need to check both of those as well as
                ' pbSuccess.
                pbSuccess = True
            Catch ex As Exception
                ' Any exception not caught by a section lands here. Its message is appended after
                ' the section messages already collected, and pbSuccess stays False.
                psMessage = psMessage & ex.Message
            End Try
        Else
            ' With no data set, uPAD is left as it was; only this message and pbSuccess = False
            ' report the failure.
            psMessage = "Data Error"
        End If

    End Sub

End Class
