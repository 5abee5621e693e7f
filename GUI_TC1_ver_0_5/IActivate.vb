''' <summary>
''' interface quản lí việc tạo mới, season và hủy bỏ tương ứng với việc copy vào form tạo mới, chuyển qua lại và hủy đi.
''' </summary>
Interface IActivate
    ''' <summary>
    ''' Resume when brought back into view.
    ''' </summary>
    Sub ReActivate()
    ''' <summary>
    ''' Pause when another screen takes over.
    ''' </summary>
    Sub DeActivate()
    Sub Initialize()
End Interface
