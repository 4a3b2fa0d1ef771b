' Holds the fields of one PAD record as a single value in the partial NebulaClass, with no code
' that reads, fills or checks them. Almost every item is kept as raw text, including dates, costs,
' sizes, counts and rates, while the presence and selection markers are Booleans. Because the
' record is a Structure, assigning it or passing it ByVal copies every field, so a callee's edits
' stay in its own copy unless it is passed ByRef. A new instance has every String set to Nothing
' and every Boolean set to False.
Option Strict Off
Option Explicit On
Imports System.Web.HttpServerUtility
Imports System.Management
Imports System.Management.ManagementScope
Imports System.Management.ManagementObject
Imports Microsoft.VisualBasic
Imports NebulaClassLibrary.InitialsINI

Partial Public Class NebulaClass

#Region "   Structures"
    ''' <summary>
    ''' Dim inside a Structure declares Public fields, so any caller can set any member directly,
    ''' and nothing keeps related members consistent with each other.
    ''' </summary>
    Public Structure struPADContent
        ''' <summary>
        ''' The three MASTER_PAD fields head the record and are plain strings like the rest, with no
        ''' version parsing done here.
        ''' </summary>
        Dim MASTER_PAD_VERSION As String
        Dim MASTER_PAD_EDITOR As String
        Dim MASTER_PAD_INFO As String
        ''' <summary>
        ''' Address and company details are unformatted text, so an empty postal code and a missing
        ''' one (Nothing) are two different states that callers must treat alike themselves.
        ''' </summary>
        Dim Company_Name As String
        Dim Address_1 As String
        Dim Address_2 As String
        Dim City_Town As String
        Dim State_Province As String
        Dim Zip_Postal_Code As String
        Dim Country As String
        Dim Company_WebSite_URL As String
        ''' <summary>
        ''' Author and contact names and emails are stored separately, so setting the author does
        ''' not fill the contact fields.
        ''' </summary>
        Dim Author_First_Name As String
        Dim Author_Last_Name As String
        Dim Author_Email As String
        Dim Contact_First_Name As String
        Dim Contact_Last_Name As String
        Dim Contact_Email As String
        ''' <summary>
        ''' Emails and phone numbers are kept exactly as given, and no format is checked.
        ''' </summary>
        Dim Sales_Email As String
        Dim Support_Email As String
        Dim General_Email As String
        Dim Sales_Phone As String
        Dim Support_Phone As String
        Dim General_Phone As String
        Dim Fax_Phone As String
        Dim Program_Name As String
        Dim Program_Version As String
        ''' <summary>
        ''' Month, day, year and the combined Program_Release_Date are independent strings, so
        ''' writing Month "3" leaves the combined date unchanged until a caller rewrites it.
        ''' </summary>
        Dim Program_Release_Month As String
        Dim Program_Release_Day As String
        Dim Program_Release_Year As String
        Dim Program_Release_Date As String
        ''' <summary>
        ''' Cost is text, and under Option Strict Off it converts implicitly when assigned to a
        ''' numeric variable, so "19.95" gives 19.95 while "" throws InvalidCastException at run
        ''' time.
        ''' </summary>
        Dim Program_Cost_Dollars As String
        Dim Program_Cost_Other_Code As String
        Dim Program_Cost_Other As String
        Dim Program_Type As String
        Dim Program_Release_Status As String
        Dim Program_Install_Support As String
        Dim Program_OS_Support As String
        Dim Program_Language As String
        Dim Program_Change_Info As String
        Dim Program_Specific_Category As String
        Dim Program_Category_Class As String
        Dim Program_System_Requirements As String
        ''' <summary>
        ''' The three size fields are not derived from one another, so setting File_Size_Bytes to
        ''' "2048" does not put "2" into File_Size_K. Each one has to be set separately.
        ''' </summary>
        Dim File_Size_Bytes As String
        Dim File_Size_K As String
        Dim File_Size_MB As String
        ''' <summary>
        ''' Has_Expire_Info is a String rather than a Boolean, unlike the Has_ flags further down,
        ''' so testing it means comparing text.
        ''' </summary>
        Dim Has_Expire_Info As String
        Dim Expire_Count As String
        Dim Expire_Based_On As String
        Dim Expire_Other_Info As String
        ''' <summary>
        ''' The expiry month, day and year sit beside Expire_Date with no link between them, just as
        ''' the release date fields do.
        ''' </summary>
        Dim Expire_Month As String
        Dim Expire_Day As String
        Dim Expire_Year As String
        Dim Expire_Date As String
        Dim Expire_Information As String
        Dim Keywords As String
        ''' <summary>
        ''' The number in each Char_Desc name sets no limit, because a String field holds text of
        ''' any length.
        ''' </summary>
        Dim Char_Desc_45 As String
        Dim Char_Desc_80 As String
        Dim Char_Desc_250 As String
        Dim Char_Desc_450 As String
        Dim Char_Desc_2000 As String
        ''' <summary>
        ''' URLs are stored as strings rather than Uri values, so a malformed address is accepted
        ''' and kept as given.
        ''' </summary>
        Dim Application_Info_URL As String
        Dim Application_Order_URL As String
        Dim Application_Screenshot_URL As String
        Dim Application_Icon_URL As String
        Dim Application_XML_File_URL As String
        Dim Primary_Download_URL As String
        Dim Secondary_Download_URL As String
        Dim Additional_Download_URL_1 As String
        Dim Additional_Download_URL_2 As String
        Dim Distribution_Permissions As String
        Dim EULA As String
        ''' <summary>
        ''' These affiliate header fields apply to the whole record, while the blocks that follow
        ''' belong to individual affiliates.
        ''' </summary>
        Dim Affiliates_FORM As String
        Dim Affiliates_VERSION As String
        Dim Affiliates_URL As String
        Dim Affiliates_Information_Page As String
        ''' <summary>
        ''' Twenty-three affiliate blocks follow, and each one has the same four string fields in
        ''' the same order: order page, vendor ID, product ID and maximum commission rate.
        ''' </summary>
        Dim Affiliates_Avangate_Order_Page As String
        Dim Affiliates_Avangate_Vendor_ID As String
        Dim Affiliates_Avangate_Product_ID As String
        ''' <summary>
        ''' The commission rate is text, so any arithmetic on it needs the same implicit or explicit
        ''' conversion as the cost fields.
        ''' </summary>
        Dim Affiliates_Avangate_Maximum_Commission_Rate As String
        Dim Affiliates_BMTMicro_Order_Page As String
        Dim Affiliates_BMTMicro_Vendor_ID As String
        Dim Affiliates_BMTMicro_Product_ID As String
        Dim Affiliates_BMTMicro_Maximum_Commission_Rate As String
        Dim Affiliates_Cleverbridge_Order_Page As String
        Dim Affiliates_Cleverbridge_Vendor_ID As String
        Dim Affiliates_Cleverbridge_Product_ID As String
        Dim Affiliates_Cleverbridge_Maximum_Commission_Rate As String
        Dim Affiliates_clixGalore_Order_Page As String
        Dim Affiliates_clixGalore_Vendor_ID As String
        Dim Affiliates_clixGalore_Product_ID As String
        Dim Affiliates_clixGalore_Maximum_Commission_Rate As String
        Dim Affiliates_CommissionJunction_Order_Page As String
        Dim Affiliates_CommissionJunction_Vendor_ID As String
        Dim Affiliates_CommissionJunction_Product_ID As String
        Dim Affiliates_CommissionJunction_Maximum_Commission_Rate As String
        Dim Affiliates_DigiBuy_Order_Page As String
        Dim Affiliates_DigiBuy_Vendor_ID As String
        Dim Affiliates_DigiBuy_Product_ID As String
        Dim Affiliates_DigiBuy_Maximum_Commission_Rate As String
        Dim Affiliates_DigitalCandle_Order_Page As String
        Dim Affiliates_DigitalCandle_Vendor_ID As String
        Dim Affiliates_DigitalCandle_Product_ID As String
        Dim Affiliates_DigitalCandle_Maximum_Commission_Rate As String
        Dim Affiliates_Emetrix_Order_Page As String
        Dim Affiliates_Emetrix_Vendor_ID As String
        Dim Affiliates_Emetrix_Product_ID As String
        Dim Affiliates_Emetrix_Maximum_Commission_Rate As String
        Dim Affiliates_eSellerate_Order_Page As String
        Dim Affiliates_eSellerate_Vendor_ID As String
        Dim Affiliates_eSellerate_Product_ID As String
        Dim Affiliates_eSellerate_Maximum_Commission_Rate As String
        Dim Affiliates_Kagi_Order_Page As String
        Dim Affiliates_Kagi_Vendor_ID As String
        Dim Affiliates_Kagi_Product_ID As String
        Dim Affiliates_Kagi_Maximum_Commission_Rate As String
        Dim Affiliates_LinkShare_Order_Page As String
        Dim Affiliates_LinkShare_Vendor_ID As String
        Dim Affiliates_LinkShare_Product_ID As String
        Dim Affiliates_LinkShare_Maximum_Commission_Rate As String
        Dim Affiliates_NorthStarSol_Order_Page As String
        Dim Affiliates_NorthStarSol_Vendor_ID As String
        Dim Affiliates_NorthStarSol_Product_ID As String
        Dim Affiliates_NorthStarSol_Maximum_Commission_Rate As String
        Dim Affiliates_OneNetworkDirect_Order_Page As String
        Dim Affiliates_OneNetworkDirect_Vendor_ID As String
        Dim Affiliates_OneNetworkDirect_Product_ID As String
        Dim Affiliates_OneNetworkDirect_Maximum_Commission_Rate As String
        Dim Affiliates_Order1_Order_Page As String
        Dim Affiliates_Order1_Vendor_ID As String
        Dim Affiliates_Order1_Product_ID As String
        Dim Affiliates_Order1_Maximum_Commission_Rate As String
        Dim Affiliates_Osolis_Order_Page As String
        Dim Affiliates_Osolis_Vendor_ID As String
        Dim Affiliates_Osolis_Product_ID As String
        Dim Affiliates_Osolis_Maximum_Commission_Rate As String
        Dim Affiliates_Plimus_Order_Page As String
        Dim Affiliates_Plimus_Vendor_ID As String
        Dim Affiliates_Plimus_Product_ID As String
        Dim Affiliates_Plimus_Maximum_Commission_Rate As String
        Dim Affiliates_Regnet_Order_Page As String
        Dim Affiliates_Regnet_Vendor_ID As String
        Dim Affiliates_Regnet_Product_ID As String
        Dim Affiliates_Regnet_Maximum_Commission_Rate As String
        Dim Affiliates_Regnow_Order_Page As String
        Dim Affiliates_Regnow_Vendor_ID As String
        Dim Affiliates_Regnow_Product_ID As String
        Dim Affiliates_Regnow_Maximum_Commission_Rate As String
        Dim Affiliates_Regsoft_Order_Page As String
        Dim Affiliates_Regsoft_Vendor_ID As String
        Dim Affiliates_Regsoft_Product_ID As String
        Dim Affiliates_Regsoft_Maximum_Commission_Rate As String
        Dim Affiliates_ShareIt_Order_Page As String
        Dim Affiliates_ShareIt_Vendor_ID As String
        Dim Affiliates_ShareIt_Product_ID As String
        Dim Affiliates_ShareIt_Maximum_Commission_Rate As String
        Dim Affiliates_Shareasale_Order_Page As String
        Dim Affiliates_Shareasale_Vendor_ID As String
        Dim Affiliates_Shareasale_Product_ID As String
        Dim Affiliates_Shareasale_Maximum_Commission_Rate As String
        Dim Affiliates_SWReg_Order_Page As String
        Dim Affiliates_SWReg_Vendor_ID As String
        Dim Affiliates_SWReg_Product_ID As String
        Dim Affiliates_SWReg_Maximum_Commission_Rate As String
        Dim Affiliates_VFree_Order_Page As String
        Dim Affiliates_VFree_Vendor_ID As String
        Dim Affiliates_VFree_Product_ID As String
        Dim Affiliates_VFree_Maximum_Commission_Rate As String
        ''' <summary>
        ''' Because Booleans default to False, a freshly declared record reads as having no PADRing,
        ''' no PADMap and no affiliate until a caller sets these flags.
        ''' </summary>
        Dim Has_PADRing As Boolean
        Dim Has_PADMap As Boolean
        Dim By_Robosoft As Boolean
        Dim Has_Affiliate As Boolean
        ''' <summary>
        ''' This flag is stored rather than computed, so it does not change when other fields are
        ''' filled or cleared.
        ''' </summary>
        Dim Missing_Critical_Information As Boolean
        ''' <summary>
        ''' There are twenty-five Use_ flags, and Use_VShare and Use_Yaskifo have no four-field
        ''' block of their own. No flag is tied to its block, so a flag can be True while its block
        ''' is still Nothing.
        ''' </summary>
        Dim Use_Avangate As Boolean
        Dim Use_BMTMicro As Boolean
        Dim Use_Cleverbridge As Boolean
        Dim Use_clixGalore As Boolean
        Dim Use_CommissionJunction As Boolean
        Dim Use_DigiBuy As Boolean
        Dim Use_DigitalCandle As Boolean
        Dim Use_Emetrix As Boolean
        Dim Use_eSellerate As Boolean
        Dim Use_Kagi As Boolean
        Dim Use_LinkShare As Boolean
        Dim Use_NorthStarSol As Boolean
        Dim Use_OneNetworkDirect As Boolean
        Dim Use_Order1 As Boolean
        Dim Use_Osolis As Boolean
        Dim Use_Plimus As Boolean
        Dim Use_Regnet As Boolean
        Dim Use_Regnow As Boolean
        Dim Use_Regsoft As Boolean
        Dim Use_ShareIt As Boolean
        Dim Use_Shareasale As Boolean
        Dim Use_SWReg As Boolean
        Dim Use_VShare As Boolean
        Dim Use_VFree As Boolean
        Dim Use_Yaskifo As Boolean
        ''' <summary>
        ''' The closing string fields come after the Booleans and, like the other strings, start as
        ''' Nothing.
        ''' </summary>
        Dim PADmap_Location As String
        ''' <summary>
        ''' The three ASP fields are text, so the member number is not numeric here.
        ''' </summary>
        Dim ASP_FORM As String
        Dim ASP_Member As String
        Dim ASP_Member_Number As String
    End Structure
#End Region

#Region "   Declarations"

#End Region

End Class
