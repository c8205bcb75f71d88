''' <summary>ハッシュテーブル的なListTypeクラス
'''          Key,Valueにデータをイれると上書き保存する。
''' </summary>
Public Class Cls_CMAPLST
   ''' <summary>
   ''' Holds boxed Structure_Map entries in insertion order. Add replaces the value of an existing
   ''' key instead of appending, so each key appears at most once.
   ''' </summary>
   Private Prv_MapLst As ArrayList

   ''' <summary>構造体
   ''' </summary>
   Private Structure Structure_Map
      Public key As Object
      Public value As Object
   End Structure

   ''' <summary>コンストラクタ
   ''' </summary>
   Public Sub New(ByVal capacity As Integer)
      Prv_MapLst = New ArrayList(capacity)
   End Sub

   ''' <summary>インデックサ(キー)
   ''' </summary>
   Default Public ReadOnly Property Item(ByVal key As Object) As Object
      Get
         Dim vResult As Object = Nothing
         ' Linear search that compares with the stored key's Equals. It returns the first match,
         ' or Nothing when the key is absent.
         For Each xItem As Structure_Map In Prv_MapLst
            If xItem.key.Equals(key) Then
               vResult = xItem.value
               Exit For
            End If
         Next
         Return vResult
      End Get
   End Property

   ''' <summary>インデックサ(インデックス番号)
   ''' </summary>
   Default Public ReadOnly Property Item(ByVal index As Integer) As Object
      Get
         Dim vResult As Object = Nothing
         Dim xItem As Structure_Map
         ' An index at or past Count yields Nothing instead of throwing.
         If index < Prv_MapLst.Count Then
            xItem = Prv_MapLst(index)
            vResult = xItem.value
         End If
         Return vResult
      End Get
   End Property

   ''' <summary>リストのカウント数
   ''' </summary>
   Public ReadOnly Property Count() As Integer
      Get
         Return Prv_MapLst.Count
      End Get
   End Property

   ''' <summary>全クリア
   ''' </summary>
   Public Sub Clear()
      Prv_MapLst.Clear()
   End Sub

   ''' <summary>関数
   ''' </summary>
   Public Function Add(ByVal key As Object, ByVal value As Object) As Object
      Dim vResult As Object = Nothing
      Dim xItem As Structure_Map
      Dim bFound As Boolean = False
      For Each xMap As Structure_Map In Prv_MapLst
         xItem = xMap
         ' Structure_Map is a value type, so xItem is a copy. After changing its value it must be
         ' written back into the list, at the position IndexOf finds by comparing field values.
         If xItem.key.Equals(key) Then
            vResult = xItem.value
            bFound = True
            xItem.value = value
            Prv_MapLst(Prv_MapLst.IndexOf(xMap)) = xItem
            Exit For
         End If
      Next
      If Not bFound Then
         xItem.key = key
         xItem.value = value
         Prv_MapLst.Add(xItem)
      End If
      Return vResult
   End Function

   ''' <summary>
   ''' Removes the first entry whose key matches and returns its value, or Nothing if there was
   ''' none. Exit For ends the loop right after the list is changed.
   ''' </summary>
   Public Function Remove(ByVal key As Object) As Object
      Dim vResult As Object = Nothing
      For Each xMap As Structure_Map In Prv_MapLst
         If xMap.key.Equals(key) Then
            Prv_MapLst.Remove(xMap)
            vResult = xMap.value
            Exit For
         End If
      Next
      Return vResult
   End Function
End Class
