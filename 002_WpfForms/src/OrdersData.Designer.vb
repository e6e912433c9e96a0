Option Strict Off
Option Explicit On

Partial Public Class OrdersData
    Inherits Global.System.Data.DataSet
    
    Partial Friend Class an
        
        Partial Friend Class bk
            
            Public ana As Decimal
            
            Public Function anb(ByVal item As am(Of System.Data.DataRow, System.Data.DataRow, System.Data.DataRow, System.Data.DataRow)) As Boolean
                Return (item.rowOrders.Field(Of Decimal?)("Freight") > Me.ana).GetValueOrDefault()
            End Function
        End Class
        
        Friend Class bl
            
            Public anc As String
            
            Public Function ane(ByVal item As am(Of System.Data.DataRow, System.Data.DataRow, System.Data.DataRow, System.Data.DataRow)) As Boolean
                Return (item.rowOrders.Field(Of String)("Ship Name") > Me.anc)
            End Function
        End Class
        
        Friend Class bm
            
            Public anf As String
            
            Public Function ang(ByVal item As am(Of System.Data.DataRow, System.Data.DataRow, System.Data.DataRow, System.Data.DataRow)) As Boolean
                Return (item.rowOrders.Field(Of String)("Ship Address") > Me.anf)
            End Function
        End Class
        
        Friend Class bn
            
            Public anh As String
            
            Public Function ani(ByVal item As am(Of System.Data.DataRow, System.Data.DataRow, System.Data.DataRow, System.Data.DataRow)) As Boolean
                Return (item.rowOrders.Field(Of String)("Ship City") > Me.anh)
            End Function
        End Class
        
        Friend Class bo
            
            Public anj As String
            
            Public Function ank(ByVal item As am(Of System.Data.DataRow, System.Data.DataRow, System.Data.DataRow, System.Data.DataRow)) As Boolean
                Return (item.rowOrders.Field(Of String)("Ship Region") > Me.anj)
            End Function
        End Class
        
        Friend Class bp
            
            Public anl As String
            
            Public Function anm(ByVal item As am(Of System.Data.DataRow, System.Data.DataRow, System.Data.DataRow, System.Data.DataRow)) As Boolean
                Return (item.rowOrders.Field(Of String)("Ship Postal Code") > Me.anl)
            End Function
        End Class
        
        Friend Class bq
            
            Public ann As String
            
            Public Function ano(ByVal item As am(Of System.Data.DataRow, System.Data.DataRow, System.Data.DataRow, System.Data.DataRow)) As Boolean
                Return (item.rowOrders.Field(Of String)("Ship Country") > Me.ann)
            End Function
        End Class
        
        Friend Class br
            
            Public anp As Integer
            
            Public Function anq(ByVal item As am(Of System.Data.DataRow, System.Data.DataRow, System.Data.DataRow, System.Data.DataRow)) As Boolean
                Return (item.rowOrders.Field(Of Integer)("Order I D") < Me.anp)
            End Function
        End Class
        
        Friend Class bs
            
            Public anr As String
            
            Public Function ans(ByVal item As am(Of System.Data.DataRow, System.Data.DataRow, System.Data.DataRow, System.Data.DataRow)) As Boolean
                Return (item.rowCustomers.Field(Of String)("CompanyName") < Me.anr)
            End Function
        End Class
        
        Friend Class bt
            
            Public ant As String
            
            Public Function anu(ByVal item As am(Of System.Data.DataRow, System.Data.DataRow, System.Data.DataRow, System.Data.DataRow)) As Boolean
                Return (item.rowEmployees.Field(Of String)("FirstName") < Me.ant)
            End Function
        End Class
        
        Friend Class bu
            
            Public anv As Date
            
            Public Function anw(ByVal item As am(Of System.Data.DataRow, System.Data.DataRow, System.Data.DataRow, System.Data.DataRow)) As Boolean
                Return (item.rowOrders.Field(Of Date?)("Order Date") < Me.anv).GetValueOrDefault()
            End Function
        End Class
        
        Friend Class bv
            
            Public anx As Date
            
            Public Function any(ByVal item As am(Of System.Data.DataRow, System.Data.DataRow, System.Data.DataRow, System.Data.DataRow)) As Boolean
                Return (item.rowOrders.Field(Of Date?)("Required Date") < Me.anx).GetValueOrDefault()
            End Function
        End Class
        
        Friend Class bw
            
            Public anz As Date
            
            Public Function aoa(ByVal item As am(Of System.Data.DataRow, System.Data.DataRow, System.Data.DataRow, System.Data.DataRow)) As Boolean
                Return (item.rowOrders.Field(Of Date?)("Shipped Date") < Me.anz).GetValueOrDefault()
            End Function
        End Class
        
        Friend Class bx
            
            Public aob As String
            
            Public Function aoc(ByVal item As am(Of System.Data.DataRow, System.Data.DataRow, System.Data.DataRow, System.Data.DataRow)) As Boolean
                Return (item.rowShippers.Field(Of String)("CompanyName") < Me.aob)
            End Function
        End Class
        
        Friend Class bz
            
            Public aod As Decimal
            
            Public Function aoe(ByVal item As am(Of System.Data.DataRow, System.Data.DataRow, System.Data.DataRow, System.Data.DataRow)) As Boolean
                Return (item.rowOrders.Field(Of Decimal?)("Freight") < Me.aod).GetValueOrDefault()
            End Function
        End Class
        
        Friend Class ca
            
            Public aof As String
            
            Public Function aog(ByVal item As am(Of System.Data.DataRow, System.Data.DataRow, System.Data.DataRow, System.Data.DataRow)) As Boolean
                Return (item.rowOrders.Field(Of String)("Ship Name") < Me.aof)
            End Function
        End Class
        
        Friend Class cb
            
            Public aoh As String
            
            Public Function aoi(ByVal item As am(Of System.Data.DataRow, System.Data.DataRow, System.Data.DataRow, System.Data.DataRow)) As Boolean
                Return (item.rowOrders.Field(Of String)("Ship Address") < Me.aoh)
            End Function
        End Class
        
        Friend Class cc
            
            Public aoj As String
            
            Public Function aok(ByVal item As am(Of System.Data.DataRow, System.Data.DataRow, System.Data.DataRow, System.Data.DataRow)) As Boolean
                Return (item.rowOrders.Field(Of String)("Ship City") < Me.aoj)
            End Function
        End Class
        
        Friend Class cd
            
            Public aol As String
            
            Public Function aom(ByVal item As am(Of System.Data.DataRow, System.Data.DataRow, System.Data.DataRow, System.Data.DataRow)) As Boolean
                Return (item.rowOrders.Field(Of String)("Ship Region") < Me.aol)
            End Function
        End Class
        
        Friend Class ce
            
            Public aon As String
            
            Public Function aoo(ByVal item As am(Of System.Data.DataRow, System.Data.DataRow, System.Data.DataRow, System.Data.DataRow)) As Boolean
                Return (item.rowOrders.Field(Of String)("Ship Postal Code") < Me.aon)
            End Function
        End Class
        
        Friend Class cf
            
            Public aop As String
            
            Public Function aoq(ByVal item As am(Of System.Data.DataRow, System.Data.DataRow, System.Data.DataRow, System.Data.DataRow)) As Boolean
                Return (item.rowOrders.Field(Of String)("Ship Country") < Me.aop)
            End Function
        End Class
        
        Friend Class cg
            
            Public aor As Integer
            
            Public Function aos(ByVal item As am(Of System.Data.DataRow, System.Data.DataRow, System.Data.DataRow, System.Data.DataRow)) As Boolean
                Return (item.rowOrders.Field(Of Integer)("Order I D") >= Me.aor)
            End Function
        End Class
        
        Friend Class ch
            
            Public aot As String
            
            Public Function aou(ByVal item As am(Of System.Data.DataRow, System.Data.DataRow, System.Data.DataRow, System.Data.DataRow)) As Boolean
                Return (item.rowCustomers.Field(Of String)("CompanyName") >= Me.aot)
            End Function
        End Class
        
        Friend Class ci
            
            Public aov As String
            
            Public Function aow(ByVal item As am(Of System.Data.DataRow, System.Data.DataRow, System.Data.DataRow, System.Data.DataRow)) As Boolean
                Return (item.rowEmployees.Field(Of String)("FirstName") >= Me.aov)
            End Function
        End Class
        
        Friend Class cj
            
            Public aox As Date
            
            Public Function aoy(ByVal item As am(Of System.Data.DataRow, System.Data.DataRow, System.Data.DataRow, System.Data.DataRow)) As Boolean
                Return (item.rowOrders.Field(Of Date?)("Order Date") >= Me.aox).GetValueOrDefault()
            End Function
        End Class
        
        Friend Class ck
            
            Public aoz As Date
            
            Public Function apa(ByVal item As am(Of System.Data.DataRow, System.Data.DataRow, System.Data.DataRow, System.Data.DataRow)) As Boolean
                Return (item.rowOrders.Field(Of Date?)("Required Date") >= Me.aoz).GetValueOrDefault()
            End Function
        End Class
        
        Friend Class cl
            
            Public apb As Date
            
            Public Function apc(ByVal item As am(Of System.Data.DataRow, System.Data.DataRow, System.Data.DataRow, System.Data.DataRow)) As Boolean
                Return (item.rowOrders.Field(Of Date?)("Shipped Date") >= Me.apb).GetValueOrDefault()
            End Function
        End Class
        
        Friend Class cm
            
            Public apd As String
            
            Public Function ape(ByVal item As am(Of System.Data.DataRow, System.Data.DataRow, System.Data.DataRow, System.Data.DataRow)) As Boolean
                Return (item.rowShippers.Field(Of String)("CompanyName") >= Me.apd)
            End Function
        End Class
        
        Friend Class cn
            
            Public apf As Decimal
            
            Public Function apg(ByVal item As am(Of System.Data.DataRow, System.Data.DataRow, System.Data.DataRow, System.Data.DataRow)) As Boolean
                Return (item.rowOrders.Field(Of Decimal?)("Freight") >= Me.apf).GetValueOrDefault()
            End Function
        End Class
        
        Friend Class co
            
            Public aph As String
            
            Public Function api(ByVal item As am(Of System.Data.DataRow, System.Data.DataRow, System.Data.DataRow, System.Data.DataRow)) As Boolean
                Return (item.rowOrders.Field(Of String)("Ship Name") >= Me.aph)
            End Function
        End Class
        
        Friend Class cp
            
            Public apj As String
            
            Public Function apk(ByVal item As am(Of System.Data.DataRow, System.Data.DataRow, System.Data.DataRow, System.Data.DataRow)) As Boolean
                Return (item.rowOrders.Field(Of String)("Ship Address") >= Me.apj)
            End Function
        End Class
        
        Friend Class cq
            
            Public apl As String
            
            Public Function apm(ByVal item As am(Of System.Data.DataRow, System.Data.DataRow, System.Data.DataRow, System.Data.DataRow)) As Boolean
                Return (item.rowOrders.Field(Of String)("Ship City") >= Me.apl)
            End Function
        End Class
        
        Friend Class cr
            
            Public apn As String
            
            Public Function apo(ByVal item As am(Of System.Data.DataRow, System.Data.DataRow, System.Data.DataRow, System.Data.DataRow)) As Boolean
                Return (item.rowOrders.Field(Of String)("Ship Region") >= Me.apn)
            End Function
        End Class
        
        Friend Class cs
            
            Public app As String
            
            Public Function apq(ByVal item As am(Of System.Data.DataRow, System.Data.DataRow, System.Data.DataRow, System.Data.DataRow)) As Boolean
                Return (item.rowOrders.Field(Of String)("Ship Postal Code") >= Me.app)
            End Function
        End Class
        
        Friend Class ct
            
            Public apr As String
            
            Public Function aps(ByVal item As am(Of System.Data.DataRow, System.Data.DataRow, System.Data.DataRow, System.Data.DataRow)) As Boolean
                Return (item.rowOrders.Field(Of String)("Ship Country") >= Me.apr)
            End Function
        End Class
        
        Friend Class cu
            
            Public apt As Integer
            
            Public Function apu(ByVal item As am(Of System.Data.DataRow, System.Data.DataRow, System.Data.DataRow, System.Data.DataRow)) As Boolean
                Return (item.rowOrders.Field(Of Integer)("Order I D") <= Me.apt)
            End Function
        End Class
        
        Partial Friend Class cv
            
            Public apv As String
            
        End Class
        
    End Class
    
End Class
