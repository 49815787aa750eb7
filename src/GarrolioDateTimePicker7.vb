Namespace GarrolioDateTimePicker7
    '--------------------------------------------------------------------------------
    '機能：日付入力コントロール
    '機能説明：DateTimePickerをそのまま使用する
    '備考：
    '--------------------------------------------------------------------------------
    Public Class GarrolioDateTimePicker
        Inherits DateTimePicker
    End Class
End Namespace
