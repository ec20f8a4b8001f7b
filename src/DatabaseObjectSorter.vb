' Supplies comparers that order site, warehouse and stock class records by their No code or by
' Name, for use with list sorting. Each ordering comes in two forms: a typed comparer over the
' concrete record, and a Generic one over IMasterfileRetriever that converts both arguments to the
' concrete record before comparing. All of them delegate to String.Compare, which is case- and
' culture-sensitive and orders codes character by character rather than numerically.
Imports TELTANORSystem.Databases
Imports TELTANORSystem.TELTANORNetBase

''' <summary>
''' This class is a collection of <see cref="IComparer">IComparer</see> used to sort database objects.
''' </summary>
Public Class DatabaseObjectSorter
    ''' <summary>
    ''' Lets lists held as IMasterfileRetriever be sorted by site code; every element must really be
    ''' a STRSYS.SITE.
    ''' </summary>
    Friend Class SiteSorterByCodeGeneric
        Implements IComparer(Of IMasterfileRetriever)

        Public Function Compare(ByVal x As IMasterfileRetriever, ByVal y As IMasterfileRetriever) As Integer Implements System.Collections.Generic.IComparer(Of IMasterfileRetriever).Compare
            Dim first As STRSYS.SITE
            Dim second As STRSYS.SITE
            Dim retval As Integer

            Try
                ' Implicit conversion from the interface to the concrete record; a record of
                ' another type raises here and falls into the Catch.
                first = x
                second = y

                ' Codes compare as text, so No "A10" sorts before "A9" because '1' is less than
                ' '9' at the second character; a Nothing string sorts before any other.
                retval = String.Compare(first.No, second.No)
            Catch ex As Exception
                ' Any failure, including a Nothing element or a mismatched type, makes the pair
                ' compare as equal, so the sort keeps going instead of throwing.
                retval = 0
            End Try

            Return retval
        End Function
        'Compare
    End Class

    'SiteSorterByCodeGeneric
    Friend Class SiteSorterByCode
        Implements IComparer(Of STRSYS.SITE)
        ''' <summary>
        ''' Unlike the Generic form there is no Try, so a Nothing record raises an exception that
        ''' escapes to the caller of the sort.
        ''' </summary>
        Public Function Compare(ByVal x As STRSYS.SITE, ByVal y As STRSYS.SITE) As Integer Implements System.Collections.Generic.IComparer(Of STRSYS.SITE).Compare
            Return String.Compare(x.No, y.No)
        End Function
        'Compare
    End Class
    'SiteSorterByCode

    Friend Class SiteSorterByNameGeneric
        Implements IComparer(Of IMasterfileRetriever)

        Public Function Compare(ByVal x As IMasterfileRetriever, ByVal y As IMasterfileRetriever) As Integer Implements System.Collections.Generic.IComparer(Of IMasterfileRetriever).Compare
            Dim first As STRSYS.SITE
            Dim second As STRSYS.SITE
            Dim retval As Integer

            Try
                first = x
                second = y

                ' Same pattern as the code comparer above, but on Name; two names that differ only
                ' in case are not equal under String.Compare's default.
                retval = String.Compare(first.Name, second.Name)
            Catch ex As Exception
                retval = 0
            End Try

            Return retval
        End Function
        'Compare
    End Class

    'SiteSorterByNameGeneric
    Friend Class SiteSorterByName
        Implements IComparer(Of STRSYS.SITE)

        Public Function Compare(ByVal x As STRSYS.SITE, ByVal y As STRSYS.SITE) As Integer Implements System.Collections.Generic.IComparer(Of STRSYS.SITE).Compare
            Return String.Compare(x.Name, y.Name)
        End Function
        'Compare
    End Class
    'SiteSorterByName

    Friend Class WarehouseSorterByNameGeneric
        Implements IComparer(Of IMasterfileRetriever)

        Public Function Compare(ByVal x As IMasterfileRetriever, ByVal y As IMasterfileRetriever) As Integer Implements System.Collections.Generic.IComparer(Of IMasterfileRetriever).Compare
            ' Warehouse variant: both arguments must be STRSYS.WAREHOUSE, otherwise the Catch
            ' treats the pair as equal.
            Dim first As STRSYS.WAREHOUSE
            Dim second As STRSYS.WAREHOUSE
            Dim retval As Integer

            Try
                first = x
                second = y

                retval = String.Compare(first.Name, second.Name)
            Catch ex As Exception
                retval = 0
            End Try

            Return retval
        End Function
        'Compare
    End Class

    'WarehouseSorterByNameGeneric
    Friend Class WarehouseSorterByName
        Implements IComparer(Of STRSYS.WAREHOUSE)

        Public Function Compare(ByVal x As STRSYS.WAREHOUSE, ByVal y As STRSYS.WAREHOUSE) As Integer Implements System.Collections.Generic.IComparer(Of STRSYS.WAREHOUSE).Compare
            ' Typed counterpart of the Generic name comparer above; it raises rather than
            ' returning 0 on a Nothing record.
            Return String.Compare(x.Name, y.Name)
        End Function
        'Compare
    End Class
    'WarehouseSorterByName

    Friend Class WarehouseSorterByCodeGeneric
        Implements IComparer(Of IMasterfileRetriever)

        Public Function Compare(ByVal x As IMasterfileRetriever, ByVal y As IMasterfileRetriever) As Integer Implements System.Collections.Generic.IComparer(Of IMasterfileRetriever).Compare
            Dim first As STRSYS.WAREHOUSE
            Dim second As STRSYS.WAREHOUSE
            Dim retval As Integer

            Try
                first = x
                second = y

                retval = String.Compare(first.No, second.No)
            Catch ex As Exception
                retval = 0
            End Try

            Return retval
        End Function
        'Compare
    End Class

    'WarehouseSorterByCodeGeneric
    Friend Class WHSorterByCode
        Implements IComparer(Of STRSYS.WAREHOUSE)

        ''' <summary>
        ''' Same ordering as WarehouseSorterByCodeGeneric, for lists already typed as
        ''' STRSYS.WAREHOUSE.
        ''' </summary>
        Public Function Compare(ByVal x As STRSYS.WAREHOUSE, ByVal y As STRSYS.WAREHOUSE) As Integer Implements System.Collections.Generic.IComparer(Of STRSYS.WAREHOUSE).Compare
            Return String.Compare(x.No, y.No)
        End Function
        'Compare
    End Class
    'WHSorterByCode
    Friend Class StockClassSorterByNameGeneric
        Implements IComparer(Of IMasterfileRetriever)

        Public Function Compare(ByVal x As IMasterfileRetriever, ByVal y As IMasterfileRetriever) As Integer Implements System.Collections.Generic.IComparer(Of IMasterfileRetriever).Compare
            Dim first As STRSYS.STOCK_CLASS
            Dim second As STRSYS.STOCK_CLASS
            Dim retval As Integer

            Try
                ' Stock class variant; a non-STOCK_CLASS element lands in the Catch and compares
                ' as equal.
                first = x
                second = y

                retval = String.Compare(first.Name, second.Name)
            Catch ex As Exception
                retval = 0
            End Try

            Return retval
        End Function
        'Compare
    End Class

    'StockClassSorterByNameGeneric
    Friend Class StockClassSorterByName
        Implements IComparer(Of STRSYS.STOCK_CLASS)
        Public Function Compare(ByVal x As STRSYS.STOCK_CLASS, ByVal y As STRSYS.STOCK_CLASS) As Integer Implements System.Collections.Generic.IComparer(Of STRSYS.STOCK_CLASS).Compare
            Return String.Compare(x.Name, y.Name)
        End Function
        'Compare
    End Class
    'StockClassSorterByName
    Friend Class StockClassSorterByCodeGeneric
        Implements IComparer(Of IMasterfileRetriever)

        Public Function Compare(ByVal x As IMasterfileRetriever, ByVal y As IMasterfileRetriever) As Integer Implements System.Collections.Generic.IComparer(Of IMasterfileRetriever).Compare
            Dim first As STRSYS.STOCK_CLASS
            Dim second As STRSYS.STOCK_CLASS
            Dim retval As Integer

            Try
                first = x
                second = y
                ' Two records whose No values are both Nothing compare as equal, and a Nothing No
                ' sorts before any non-Nothing one.
                retval = String.Compare(first.No, second.No)
            Catch ex As Exception
                retval = 0
            End Try

            Return retval
        End Function
        'Compare
    End Class

    'StockClassSorterByCodeGeneric
    Friend Class StockClassSorterByCode
        Implements IComparer(Of STRSYS.STOCK_CLASS)

        Public Function Compare(ByVal x As STRSYS.STOCK_CLASS, ByVal y As STRSYS.STOCK_CLASS) As Integer Implements System.Collections.Generic.IComparer(Of STRSYS.STOCK_CLASS).Compare
            ' No Try here either: an exception from a Nothing record escapes to the sort's caller.
            Return String.Compare(x.No, y.No)
        End Function
        'Compare
    End Class
    'StockClassSorterByCode

End Class
'DatabaseObjectSorter
