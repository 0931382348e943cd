<?xml version="1.0"?>
<Document xmlns:xsd="http://www.w3.org/2001/XMLSchema" xmlns:xsi="http://www.w3.org/2001/XMLSchema-instance">
  <DocumentName>Sample document</DocumentName>
  <AllowPrint>true</AllowPrint>
  <Objects>
    <CxFedObject>
      <PageList>
        <CxPageSetting>
          <PaperWidth>11906</PaperWidth>
          <PaperLength>16838</PaperLength>
          <Orientation>Portrait</Orientation>
        </CxPageSetting>
      </PageList>
      <Items>
        <CxItem xsi:type="CxTextItem">
          <X>1134</X>
          <Y>1134</Y>
          <Width>9638</Width>
          <Height>800</Height>
          <Text>Sample page 1: text</Text>
          <FontName>DejaVu Sans</FontName>
          <FontSize>24</FontSize>
          <Style>Bold</Style>
          <Color>-16777216</Color>
          <Alignment>Center</Alignment>
          <LineAlignment>Near</LineAlignment>
        </CxItem>
        <CxItem xsi:type="CxTextItem">
          <X>1134</X>
          <Y>2400</Y>
          <Width>9638</Width>
          <Height>600</Height>
          <Text>Left aligned, 12 pt, blue</Text>
          <FontName>MS Gothic</FontName>
          <FontSize>12</FontSize>
          <Style>Regular</Style>
          <Color>-16776961</Color>
          <Alignment>Near</Alignment>
          <LineAlignment>Near</LineAlignment>
        </CxItem>
        <CxItem xsi:type="CxTextItem">
          <X>1134</X>
          <Y>3200</Y>
          <Width>9638</Width>
          <Height>600</Height>
          <Text>Right aligned, italic, red</Text>
          <FontName>MS Gothic</FontName>
          <FontSize>12</FontSize>
          <Style>Italic</Style>
          <Color>-65536</Color>
          <Alignment>Far</Alignment>
          <LineAlignment>Near</LineAlignment>
        </CxItem>
        <CxItem xsi:type="CxTextItem">
          <X>1134</X>
          <Y>4000</Y>
          <Width>9638</Width>
          <Height>600</Height>
          <Text>日本語の文字列</Text>
          <FontName>IPAGothic</FontName>
          <FontSize>14</FontSize>
          <Style>Regular</Style>
          <Color>-16777216</Color>
          <Alignment>Near</Alignment>
          <LineAlignment>Near</LineAlignment>
        </CxItem>
      </Items>
    </CxFedObject>
    <CxFedObject>
      <PageList>
        <CxPageSetting>
          <PaperWidth>11906</PaperWidth>
          <PaperLength>16838</PaperLength>
          <Orientation>Portrait</Orientation>
        </CxPageSetting>
      </PageList>
      <Items>
        <CxItem xsi:type="CxTextItem">
          <X>1134</X>
          <Y>1134</Y>
          <Width>9638</Width>
          <Height>800</Height>
          <Text>Sample page 2: image</Text>
          <FontName>MS Gothic</FontName>
          <FontSize>20</FontSize>
          <Style>Regular</Style>
          <Color>-16777216</Color>
          <Alignment>Near</Alignment>
          <LineAlignment>Near</LineAlignment>
        </CxItem>
        <CxItem xsi:type="CxImageItem">
          <X>1134</X>
          <Y>2400</Y>
          <Width>6000</Width>
          <Height>3000</Height>
          <ImageData>iVBORw0KGgoAAAANSUhEUgAAAMgAAABkCAYAAADDhn8LAAAABGdBTUEAALGPC/xhBQAAAAFzUkdCAK7OHOkAAAAgY0hSTQAAeiYAAICEAAD6AAAAgOgAAHUwAADqYAAAOpgAABdwnLpRPAAAB3tJREFUeJzt3VtMFFcAxvFvV5CiQK2CVsQIVEuwrrdUE2tbxbuobUJqGkENGk00MekT8UENanzxyRjQ+EDUuqgY673WKJJSEqMhtVa0XtKKi8VaNCpyEVBk+2BnXQgMu7NzZs7Mfr/EZMnOjGeX8/fM7izo8Ho9XhBRt5xmD4BIZgyESAUDIVLBQIhUMBAiFQyESAUDIVLBQIhUMBAiFRFmD8DuHFuShR7fm+8Revxw5+BHTbQTPfn1woi0YyC9sEoEWjEedQzEj91jCBSjeSesA2EQgQnnYMIuEEYRmnCLxfaBMAix7B6MLQNhFOawYyy2CoRhyMFOoVg+EEYhN6vHYtlAGIa1WDUUywXCMKzNaqFYJhCGYS9WCUX6QBiGvckeirSBMIzwImsoUv48COMIP7J+z6VaQWR9kshYMq0m0qwgjIMUMs0FKQKR6QkhOcgyJ0w9xZLlSSC5mXnKZdoKwjgoUGbOFVMCYRwULLPmjOGBMA7Syoy5Y2ggjINCZfQcMiwQxkF6MXIuGRII4yC9GTWnwvo3K+aOz8W+r/cBADK+z0C5p7zH+wHg3F/nkHkws9fjnllyBgs/Xuj7eu3Ztdjz6x7VfQZGD8TSsUsxM2UmXENcGBQ9CNGR0ahvrYen3oOr/1zF6bunUVpdivaO9iAeJYVCeCB2Wj3mfDQHQ/oPQV1zXY/bJPRLwLyR8wI+ptPhxIYvNiBvah5i+8Z2e7yEfgmYlDgJaz5dg9qGWuSX52Pvtb2aHoOdOLYkC79GIjQQO8XR0NaAuKg4ZLuysePKjh63y3ZlI8IZ4dteTVSfKBz/9jgyR71dlVrbW3HkjyMoqy5DzYsaNLY1Ir5fPNLi0zB/5HzMHTkXSXFJ2L1gNwP5n+hIpPioiRX8cOsHAMCycctUt1s+bjkA4Oito70esyCzwBdHuaccqTtTkXsyF+4qNypqKnDt32sorS5FYWUhFhxagLSCNJTcLAnxkVAwhAVip9UDAA7dOIT2jnZM+HACxgwe0+02oxNGY+LQiXjjfYODVQdVjzdtxDSsnrgaAFD5sBJz3HPwqOmR6j73nt/DkmNLsOLkCm0PwqZEzjWuIAGqa65DaXUpAGDZ2O5XEWX1KKsu63Wyr/98ve/2qtOr8LrjdcBjOXzzcMDbUmiEBGK31UNx4PoBAEDO2Bw4HZ2fOqfDiRxXTqftehLTNwazU2cDAC79fQk3Ht8QMNrwImrOcQUJwqk7p9DQ1oBhscMwI2VGp/tmpMxAUlwSml414cSdE6rHmZI0BRHOt++PdH1rmeTCQILQ0t7ie7GunE4plNOuY7eP4eXrl6rHSR6Q7Lt9+8ltfQdJugrrC4VaHLh+ACsnrERWehbW/rgWza+b0T+yP7LSs3z392Zg9EDf7frWetXtEmMTu72vrqkOT14+CXL0FCzdA7Hr6w9FRU0Fal7UYMT7I5CVngV3lRtZ6VmI6RuD2oZaXU+Zsl3ZKJhf0O19m37ehG0V23T7u+xAxDURnmIFyQsviquKAby7JqKcbhVXFaPD29HrMZ61PPPdHvDeAAGjJL0wEA3c190AgJkpMzEpcZLvBbu7yh3Q/p56j+92ekJ6j9sVVhbCscXh+5OyM0X7oEkTBqLB3ad3UfmwEk6HEyXflMDpcOLqo6u49eRWQPtfrr3s+8Dh9OTpAkdKoWIgGikvxlM/SO30dSCaXjXhYvVFAMDU4VPhGuzSf4CkCwaiUcnNEt/V7/aO9qA/I7X90nbf7aKvihDpjNR1fKQPBqLR05anSCtIQ/qudKQVpuFx8+Og9i/3lKPotyIAwORhk3F+2XkMjRmquk8fRx/N4yVteB0kBPfr74e0/7qf1iExNhGZozKRkZyB6u+qUXKzBGX3y+Cp96CxrRHRkdEYHjccs1JnYfEni3379nYxkvSheyDefI/tr4Xope1NGxYdXoSNX25E3md5iOkbg9zxucgdn9vjPg9ePMDm8s3Y//t+w8ZpFSJ+LoQriMk6vB3Y+stW7KrchZyxOZiVOguuwS7E94tHVEQUnrc8x4MXD3Cl9grO/nkWF+5dCOhaC+lDyK8e5QpCZhCxgvBFOpEKIYHI9P87UHgQNee4ghCpEBYIVxEyCn+rCZFJhAbCVYREEz3HhK8gjIREMWJu8RSLSIUhgXAVIb0ZNacMW0EYCenFyLlk6CkWI6FQGT2HDH8NwkhIKzPmjikv0hkJBcusOWPau1iMhAJl5lwR8nH3oAexJdnsIZCEZPhHVIrrIDI8ESQXWeaEFIEA8jwhZD6Z5oIUp1hd8ZQrPMkUhkKaFcSfjE8UiSXr91zKFcQfVxN7kzUMhfSBKBiKvcgehsIygSgYirVZJQyF5QJRMBRrsVoYCssGomAocrNqGArLB+KPscjB6lH4s1UgCoZiDjuFobBlIP4Yi1h2jMKf7QPpisGExu5BdBV2gfhjLIEJtyj8hXUgXTGYt8I5iK4YSC/sHg1jUMdAQmCVeBiBdgxEMNERcfKLxUCIVEj58yBEsmAgRCoYCJEKBkKkgoEQqWAgRCoYCJEKBkKkgoEQqfgPczDLUVSyqYEAAAAASUVORK5CYII=</ImageData>
        </CxItem>
      </Items>
    </CxFedObject>
    <CxFedObject>
      <PageList>
        <CxPageSetting>
          <PaperWidth>16838</PaperWidth>
          <PaperLength>11906</PaperLength>
          <Orientation>Landscape</Orientation>
        </CxPageSetting>
      </PageList>
      <Items>
        <CxItem xsi:type="CxTextItem">
          <X>1134</X>
          <Y>1134</Y>
          <Width>9638</Width>
          <Height>800</Height>
          <Text>Sample page 3: frame and lines</Text>
          <FontName>MS Gothic</FontName>
          <FontSize>20</FontSize>
          <Style>Regular</Style>
          <Color>-16777216</Color>
          <Alignment>Near</Alignment>
          <LineAlignment>Near</LineAlignment>
        </CxItem>
        <CxItem xsi:type="CxLineItem">
          <X>1134</X>
          <Y>2400</Y>
          <Width>8000</Width>
          <Height>5000</Height>
          <Frame>true</Frame>
          <Color>-16777216</Color>
          <LineWidth>30</LineWidth>
        </CxItem>
        <CxItem xsi:type="CxLineItem">
          <X>1134</X>
          <Y>2400</Y>
          <Width>8000</Width>
          <Height>5000</Height>
          <Frame>false</Frame>
          <Color>-65536</Color>
          <LineWidth>15</LineWidth>
        </CxItem>
        <CxItem xsi:type="CxLineItem">
          <X>10000</X>
          <Y>2400</Y>
          <Width>0</Width>
          <Height>5000</Height>
          <Frame>false</Frame>
          <Color>-16776961</Color>
          <LineWidth>60</LineWidth>
        </CxItem>
      </Items>
    </CxFedObject>
  </Objects>
</Document>