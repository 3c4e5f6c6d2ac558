''' <summary>
''' Checks that contact and calendar records survive a BinaryFormatter round trip together with
''' their nested photo, property, reminder and repeat objects. It also checks that each event-args
''' class gives back what its constructor or setters were given. RoundTrip serializes to memory and
''' reads a copy back, so every type in those object graphs must be serializable.
''' </summary>
Public Class RecordTests

    Private Shared Function RoundTrip(Of T)(ByVal value As T) As T
        Dim formatter As New BinaryFormatter()
        Using stream As New MemoryStream()
            formatter.Serialize(stream, value)
            ' Serialize leaves the position at the end, where Deserialize would find nothing, so
            ' the stream is rewound first.
            stream.Position = 0
            Return CType(formatter.Deserialize(stream), T)
        End Using
    End Function

    <Fact>
    Public Sub AContactComesBackWholeFromSerialization()
        Dim contact As New ContactPerson() With {.ID = 3, .FirstName = "Ann", .LastName = "Lee", .Birthday = New Date(1990, 5, 1)}
        Dim image As New Bitmap(2, 2)
        ' One red pixel lets the test tell a real copy of the image from a blank bitmap.
        image.SetPixel(1, 1, Color.Red)
        contact.Photo = New Photo() With {.Data = image, .InnerWidth = 2, .InnerHeight = 2}
        contact.PropertyList.Add(New PropertyDTO() With {.UID = 1, .LabelKey = SystemLabelTypes.Mobile, .Value = "555-0100"})
        contact.PropertyList.Add(New PropertyDTO() With {.UID = 2, .LabelKey = SystemLabelTypes.Home,
            .Value = New AddressDTO() With {.Street = "1 Main St", .City = "Springfield", .Zip = "12345"}})

        Dim copy As ContactPerson = RoundTrip(contact)

        Assert.Equal(3, copy.ID)
        Assert.Equal("Ann", copy.FirstName)
        Assert.Equal("Lee", copy.LastName)
        ' Birthday is read through Value, so it is a nullable date.
        Assert.Equal(New Date(1990, 5, 1), copy.Birthday.Value)
        Assert.Equal(2, copy.Photo.InnerWidth)
        ' Format is never set, so the copy shows the enum default, THUMBNAIL, its only member.
        Assert.Equal(PhotoFormats.THUMBNAIL, copy.Photo.Format)
        Assert.Equal(Color.Red.ToArgb(), CType(copy.Photo.Data, Bitmap).GetPixel(1, 1).ToArgb())
        ' UniqueId is never set in the test, so equality shows the copy keeps whatever value the
        ' original held.
        Assert.Equal(contact.PropertyList(0).UniqueId, copy.PropertyList(0).UniqueId)
        Assert.Equal(SystemLabelTypes.Mobile, copy.PropertyList(0).LabelKey)
        Assert.Equal("555-0100", copy.PropertyList(0).Value)
        ' Value holds a string in one property and an AddressDTO in the other, so the copy must
        ' keep the address's own type for this assignment to work.
        Dim address As AddressDTO = copy.PropertyList(1).Value
        Assert.Equal("1 Main St", address.Street)
        Assert.Equal("Springfield", address.City)
        Assert.Equal("12345", address.Zip)
    End Sub

    <Fact>
    Public Sub ACalendarComesBackWholeFromSerialization()
        Dim days As New OutlookDays() With {.Monday = True, .Friday = True}
        ' ByDays joins the set days as two-letter codes with commas, so Monday and Friday give
        ' MO,FR. With no day set, IsNullOfDays is true.
        Assert.Equal("MO,FR", days.ByDays)
        Assert.False(days.IsNullOfDays)
        Assert.True(New OutlookDays().IsNullOfDays)
        Dim meeting As New OutlookCalendarEventEntity() With {.ID = 7, .Name = "Standup", .Start = New Date(2026, 1, 5, 9, 0, 0), .IsAllDay = False}
        ' The first argument becomes EventId and the second Minutes, as the asserts below show.
        meeting.Reminders.Add(New OutlookReminders(7, 15))
        meeting.RepeatObj = New OutlookRepeatRlue() With {.Frequency = "WEEKLY", .Interval = 1, .ByDays = days}
        Dim calendar As New OutlookCalendarEntity() With {.ID = 2, .Name = "Work", .DisplayName = "Work calendar"}
        calendar.Events.Add(meeting)

        Dim copy As OutlookCalendarEntity = RoundTrip(calendar)

        Assert.Equal(2, copy.ID)
        Assert.Equal("Work calendar", copy.DisplayName)
        Dim copied As OutlookCalendarEventEntity = copy.Events.Single()
        Assert.Equal("Standup", copied.Name)
        Assert.Equal(New Date(2026, 1, 5, 9, 0, 0), copied.Start)
        Assert.Equal(15, copied.Reminders.Single().Minutes)
        Assert.Equal(7, copied.Reminders.Single().EventId)
        Assert.Equal("WEEKLY", copied.RepeatObj.Frequency)
        Assert.Equal("MO,FR", copied.RepeatObj.ByDays.ByDays)
    End Sub

    <Fact>
    Public Sub EventDataGivesBackWhatWasSet()
        Dim download As New DownLoadEventArgs("http://localhost/a.zip", "/tmp/a.zip", "a.zip", 100, 40, 8)
        download.Cancel = True
        ' The last two constructor arguments become ReceiveLength and Speed.
        ' VideoDownLoadEventArgs takes no speed argument, so its Speed is 0.
        Assert.Equal({40L, 8L}, {download.ReceiveLength, download.Speed})
        Assert.True(download.Cancel)
        Dim video As New VideoDownLoadEventArgs("http://localhost/v.mp4", "/tmp/v.mp4", "v.mp4", 100, 60)
        Assert.Equal({60L, 0L}, {video.ReceiveLength, video.Speed})

        Dim conflict As New DataConflictEventArgs() With {.SrcData = New ContactPerson() With {.FirstName = "Src"}, .DoNotBother = True}
        Assert.Equal("Src", conflict.SrcData.FirstName)
        Assert.Null(conflict.TagData)
        ' HandleType is never set, so it is SkipOne, the enum's only member, and TagData stays
        ' Nothing.
        Assert.Equal(ConflictHandleType.SkipOne, conflict.HandleType)
        Assert.True(conflict.DoNotBother)

        Dim completed As New CompletedEventArgs("done", True, New IOException("disk"))
        Assert.Equal({"done", "disk"}, {completed.Text, completed.LastErr.Message})
        Assert.True(completed.Cancel)
        Dim transfer As New ImOrExportEventArgs(3, 10, "contacts", False)
        Assert.Equal({3, 10}, {transfer.Current, transfer.Total})
        Assert.Equal("contacts", transfer.StateText)
        Dim progress As New ProgressEventArgs(5, 20, "step", True)
        ' Step and Total come back as Single even though integers were passed.
        Assert.Equal({5.0F, 20.0F}, {progress.Step, progress.Total})
        Assert.Equal("step", progress.Text)
        Assert.True(progress.Interrupt)
        Assert.False(progress.Cancel)

        Dim executing As New ExecutingEventArgs(10, 4)
        Assert.Equal({10L, 4L}, {executing.Total, executing.Current})
        Dim longTask As New LongTimeTaskEventArgs()
        ' TimeLapsed counts from construction, so it starts near 0 and is at least 40 after the 50
        ' ms sleep; the wide bounds allow for a coarse timer.
        Assert.InRange(longTask.TimeLapsed, 0, 1000)
        Threading.Thread.Sleep(50)
        Assert.InRange(longTask.TimeLapsed, 40, 5000)
        Assert.InRange(executing.TimeLapsed, 40, 5000)
    End Sub

End Class
